Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' Adds one more instrument to the owning frmMoreInstruments: the instrument (from the
''' department's instruments) with its book and page. OK adds it to the owner's working list.
''' </summary>
Public Class frmMoreInstrumentDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are created and laid out in the constructor, not by a designer.
    ''' </summary>
    Friend WithEvents cboInstrument As New ComboBox
    Friend WithEvents txtBook As New TextBox
    Friend WithEvents txtPage As New TextBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Me.Text = "Add Instrument"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(330, 125)
        Dim y As Integer = 12
        ' Each label and its control make one row, 26 pixels below the one before. The rows start
        ' at 12, so they fall at 12, 38 and 64. The Book and Page row labels take their text from
        ' BookLabel and PageLabel.
        For Each pair In {Tuple.Create("Instrument", CType(cboInstrument, Control)), Tuple.Create(BookLabel, CType(txtBook, Control)), Tuple.Create(PageLabel, CType(txtPage, Control))}
            Dim lbl As New Label With {.Text = pair.Item1}
            lbl.SetBounds(10, y + 3, 110, 20)
            pair.Item2.SetBounds(125, y, 190, 20)
            Me.Controls.Add(lbl)
            Me.Controls.Add(pair.Item2)
            y += 26
        Next
        ' DropDownList lets the user pick only one of the loaded instruments, never free text.
        cboInstrument.DropDownStyle = ComboBoxStyle.DropDownList
        btnOK.Text = "OK"
        btnOK.SetBounds(159, 92, 75, 25)
        btnCancel.Text = "Cancel"
        btnCancel.SetBounds(240, 92, 75, 25)
        ' Only Cancel closes by itself. OK has no DialogResult, so btnOK_Click can check the
        ' choice before it closes.
        btnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Sub frmMoreInstrumentDetail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        ' Only the instruments linked to the user's current department are offered, sorted by
        ' name.
        Dim cmd As New OleDbCommand("SELECT Instruments.InstrumentID, Instruments.Name FROM Instruments INNER JOIN DeptInstruments ON " _
            & "DeptInstruments.InstrumentID = Instruments.InstrumentID WHERE DeptInstruments.DeptID = ? ORDER BY Instruments.Name", SharedConnection)
        cmd.Parameters.AddWithValue("@DeptID", CurrentUser.CurrentDeptID)
        dt.Load(cmd.ExecuteReader)
        cmd.Dispose()
        cboInstrument.DisplayMember = "Name"
        ' The display and value members are set before DataSource, so binding uses them from the
        ' start.
        cboInstrument.ValueMember = "InstrumentID"
        cboInstrument.DataSource = dt
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' SelectedIndex is -1 when nothing is chosen, which includes a department with no
        ' instruments.
        If cboInstrument.SelectedIndex < 0 Then
            MessageBox.Show("Select an instrument.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim ii As New EnumsAndStructs.InstrumentInfo
        ' Appending "" turns a Nothing value into "", which Val reads as 0.
        ii.InstrumentID = Val(cboInstrument.SelectedValue & "")
        ii.Instrument = cboInstrument.Text
        ii.Book = txtBook.Text.Trim
        ii.Page = txtPage.Text.Trim
        ' The new entry is never primary, and it is flagged as changed so that the owner's list
        ' treats it as one to store.
        ii.Primary = False
        ii.HasChanged = True
        ' The dialog must be shown with a frmMoreInstruments as its owner. The cast and both calls
        ' below rely on it. LoadInstruments runs after the add so that the owner shows the new
        ' entry.
        Dim owner As frmMoreInstruments = CType(Me.Owner, frmMoreInstruments)
        owner.colInstruments.Add(ii)
        owner.LoadInstruments()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
