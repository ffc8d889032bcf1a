' Lets the user review and delete the secondary instruments of the owning frmDocument without
' touching its data until confirmed. Load copies the owner's colInstruments into this form's own
' collection, locks editing when the owner is not in edit mode, and fills the list. Delete
' rebuilds the working copy and refreshes the list, OK writes the copy back to the owner, and
' Cancel simply closes.
Namespace BrateNo
Public Class frmMoreInstruments
    Inherits BrateNo.BratenoFormTemplate
    Public colInstruments As New Collection

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmMoreInstruments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner must be a frmDocument, so the form has to be shown with that document as its
        ' owner.
        Dim frm As frmDocument = Owner
        ' Working on a copy means Cancel discards deletions; the owner only sees changes through
        ' SaveInstruments.
        colInstruments = modMain.CopyCollection(frm.colInstruments)
        If frm.bEditMode = False Then
            btnAdd.Enabled = False
            btnDelete.Enabled = False
            btnOK.Visible = False
            btnCancel.Text = "Close"
        End If
        LoadInstruments()
    End Sub
    Sub LoadInstruments()
        Dim instruments As Collection = colInstruments
        lvwInstruments.Items.Clear()
        For Each instrument As EnumsAndStructs.InstrumentInfo In instruments
            ' Primary instruments stay in the collection but are never listed, so they cannot be
            ' selected for deletion.
            If Not instrument.Primary Then
                Dim item As New ListViewItem
                item.Text = instrument.Instrument
                item.SubItems.Add(instrument.Book)
                item.SubItems.Add(instrument.Page)
                ' The ID kept in Tag is used by delete, together with book and page, to find the
                ' entry.
                item.Tag = instrument.InstrumentID
                lvwInstruments.Items.Add(item)
            End If
        Next
    End Sub
    Sub SaveInstruments()
        Dim frm As frmDocument = CType(Me.Owner, frmDocument)
        frm.colInstruments = colInstruments
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim fpopf As New frmMoreInstrumentDetail

        fpopf.ShowDialog(Me)
        fpopf.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveInstruments()
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim instrumentID As String
        For Each selectedItem As ListViewItem In lvwInstruments.SelectedItems

            instrumentID = Val(selectedItem.Tag)
            RemoveInstrument(Val(selectedItem.Tag), selectedItem.SubItems(1).Text, selectedItem.SubItems(2).Text)
        Next
        LoadInstruments()
    End Sub
    Sub RemoveInstrument(ByVal instrumentId As Integer, ByVal book As String, ByVal page As String)
        Dim col As New Collection
        ' Entries match on ID, book and page, case-insensitively; ID 5, book "a", page "12" gives
        ' "5:a:12", which also matches book "A".
        Dim tag As String = String.Format("{0}:{1}:{2}", instrumentId, book, page)
        For Each i As EnumsAndStructs.InstrumentInfo In colInstruments
            Dim tag2 As String = String.Format("{0}:{1}:{2}", i.InstrumentID, i.Book, i.Page)
            If Not tag2.Equals(tag, StringComparison.OrdinalIgnoreCase) Then
                col.Add(i)
            End If
        Next
        ' Every entry with a matching key is dropped, including duplicates.
        colInstruments = col
    End Sub

End Class
End Namespace
