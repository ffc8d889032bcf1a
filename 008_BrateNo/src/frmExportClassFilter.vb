Namespace BrateNo
''' <summary>
''' The export window's class filter: only documents of the classes ticked here are
''' exported. ClassFilterList holds their ids, comma separated.
''' </summary>
Public Class frmExportClassFilter
    Inherits BratenoFormTemplate

    Public ClassFilterList As String
    Friend WithEvents lstClasses As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
        buttons.Controls.AddRange({btnCancel, btnOK})
        Controls.Add(lstClasses)
        Controls.Add(buttons)
        Text = "Filter by Class"
        ClientSize = New Size(300, 320)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>Lists the classes by name, those in ClassFilterList ticked.</summary>
    Public Sub LoadFilterSet()
        Dim ids As String() = (ClassFilterList & "").Split(","c).Select(Function(id) id.Trim()).ToArray()
        Dim dt As New DataTable
        Using da As New OleDb.OleDbDataAdapter("SELECT ClassID, ClassName FROM Classes ORDER BY ClassName", DBConStr)
            da.Fill(dt)
        End Using
        lstClasses.Items.Clear()
        For Each row As DataRow In dt.Rows
            Dim item As New ListItem(row("ClassName") & "", row("ClassID") & "")
            lstClasses.Items.Add(item, ids.Contains(item.Value))
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ClassFilterList = String.Join(",", lstClasses.CheckedItems.Cast(Of ListItem).Select(Function(item) item.Value))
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
