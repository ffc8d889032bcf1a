Namespace BrateNo
''' <summary>
''' Picks the document instruments that may repeat a record date/time: the list shows every
''' document instrument, those the office keeps (InstrumentExceptionDef.StoredExceptions) ticked.
''' OK hands the ticked ones on through ListUpdated and closes.
''' </summary>
Public Class frmInstrumentExceptionsList

    Public Event ListUpdated(ByVal sender As Object, ByVal e As Utilities.Contracts.TypeEventArgs(Of List(Of InstrumentExceptionDef)))

    Private Sub frmInstrumentExceptionsList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stored = InstrumentExceptionDef.StoredExceptions.Select(Function(i) i.ID).ToList()
        Dim db As New ServerDataDC
        Dim instruments = From i In db.Instruments Where i.IsDocumentType = True Order By i.Name
                          Select New InstrumentExceptionDef With {.ID = i.InstrumentID, .Name = i.Name}
        InstrumentsCheckedListBox.DisplayMember = "Name"
        For Each instrument In instruments
            InstrumentsCheckedListBox.Items.Add(instrument, stored.Contains(instrument.ID))
        Next
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        RaiseEvent ListUpdated(Me, New Utilities.Contracts.TypeEventArgs(Of List(Of InstrumentExceptionDef))(InstrumentsCheckedListBox.CheckedItems.Cast(Of InstrumentExceptionDef).ToList()))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
