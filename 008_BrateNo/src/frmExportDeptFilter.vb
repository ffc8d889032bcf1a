Namespace BrateNo
''' <summary>
''' The export window's department filter: the departments ticked here are left out of the
''' export. FilterList holds their ids, comma separated. The class filter is the same list over
''' the classes.
''' </summary>
Public Class frmExportDeptFilter
    Inherits BratenoFormTemplate

    Public FilterList As String
    Friend WithEvents lstItems As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Private ReadOnly _query As String

    Public Sub New()
        Me.New("Exclude Departments", "SELECT DeptID, DeptName FROM Departments ORDER BY DeptName")
    End Sub

    ''' <summary>A list of the (id, name) rows the query returns, under the title.</summary>
    Protected Sub New(title As String, query As String)
        _query = query
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
        buttons.Controls.AddRange({btnCancel, btnOK})
        Controls.Add(lstItems)
        Controls.Add(buttons)
        Text = title
        ClientSize = New Size(300, 320)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>Lists the rows by name, those in FilterList ticked.</summary>
    Public Sub LoadFilterSet()
        Dim ids As String() = (FilterList & "").Split(","c).Select(Function(id) id.Trim()).ToArray()
        Dim dt As New DataTable
        Using da As New OleDb.OleDbDataAdapter(_query, DBConStr)
            da.Fill(dt)
        End Using
        lstItems.Items.Clear()
        For Each row As DataRow In dt.Rows
            Dim item As New ListItem(row(1) & "", row(0) & "")
            lstItems.Items.Add(item, ids.Contains(item.Value))
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        FilterList = String.Join(",", lstItems.CheckedItems.Cast(Of ListItem).Select(Function(item) item.Value))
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
