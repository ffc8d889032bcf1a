Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' The office's instrument types (Setup menu, and the mortgage registrations options page's edit
''' link): Add and Edit open InstrumentTypeOptionsForm for a new or the selected type, and the list
''' is read again after a save.
''' </summary>
Public Class frmInstruments

    Private Sub frmInstruments_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadInstruments()
    End Sub

    ''' <summary>
    ''' Reads Name, Code and Active into the list, sorted by name. Inactive types appear only while
    ''' the check box is ticked. Each item's Tag holds its InstrumentID, which the edit path reads
    ''' back.
    ''' </summary>
    Public Sub LoadInstruments()
        Dim sql As String = "SELECT InstrumentID, Name, Code, Active FROM Instruments"
        ' The filter is written with the <TRUE /> token, and the full text passes through
        ' SQLCompat before it runs.
        If Not CheckBoxShowInactive.Checked Then sql &= " WHERE Active = <TRUE />"
        ListViewInstruments.BeginUpdate()
        ListViewInstruments.Items.Clear()
        Using cmd As New OleDbCommand(SQLCompat(sql & " ORDER BY Name"), SharedConnection)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    Dim item As New ListViewItem(rdr("Name").ToString()) With {.Tag = CInt(rdr("InstrumentID"))}
                    item.SubItems.Add(rdr("Code").ToString())
                    ' A null Active counts as active: only a stored false greys the row.
                    If Not IsDBNull(rdr("Active")) AndAlso Not CBool(rdr("Active")) Then item.ForeColor = Color.Gray
                    ListViewInstruments.Items.Add(item)
                End While
            End Using
        End Using
        ListViewInstruments.EndUpdate()
        ' Clearing the items drops any selection, so Edit stays disabled until a row is picked
        ' again.
        ButtonEdit.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the type editor modally. The list is read again only when the editor closes with OK,
    ''' so a cancel keeps the current rows and selection.
    ''' </summary>
    Private Sub _EditInstrument(ByVal instrumentId As Integer)
        Using editor As New Forms.Instruments.InstrumentTypeOptionsForm With {.InstrumentTypeId = instrumentId}
            If editor.ShowDialog(Me) = DialogResult.OK Then LoadInstruments()
        End Using
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAdd.Click
        ' Id 0 is what Add passes for a new instrument type.
        _EditInstrument(0)
    End Sub

    Private Sub ButtonEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEdit.Click
        If ListViewInstruments.SelectedItems.Count > 0 Then _EditInstrument(CInt(ListViewInstruments.SelectedItems(0).Tag))
    End Sub

    Private Sub ListViewInstruments_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListViewInstruments.DoubleClick
        ' Reuses the Edit handler, which itself checks that a row is selected.
        ButtonEdit.PerformClick()
    End Sub

    Private Sub ListViewInstruments_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListViewInstruments.SelectedIndexChanged
        ButtonEdit.Enabled = (ListViewInstruments.SelectedItems.Count > 0)
    End Sub

    Private Sub CheckBoxShowInactive_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxShowInactive.CheckedChanged
        LoadInstruments()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

End Class
End Namespace
