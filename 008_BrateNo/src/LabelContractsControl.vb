' Hosts a panel of label contract editors, one per stored contract group, and turns their
' selections into a saved set. LoadDefinitionsIntoControls rebuilds the panel from
' LabelController; it runs on Load and again after each successful save. AddDefinitions wires each
' editor's printer and removal events and stamps it with a running offset, which RemoveControl
' later matches to find the editor's panel entry. SaveDefinitions gathers the selected contracts
' into _definitions, and the reload clears that list again.
Imports Utilities.Contracts

Namespace BrateNo
Public Class LabelContractsControl
    Private _definitionControls As New List(Of LabelContractControl)
    Private _definitions As New List(Of LabelContract)
    Private _nextTemproraryIdOffset As Integer = 0

#Region " Public Methods "
    Public Sub LoadDefinitionsIntoControls()
        ' Cleared here so the next save starts from an empty list, because
        ' compileLabelDefinitionsCount only appends to it.
        _definitions.Clear()
        Dim definitions As List(Of LabelContract) = LabelController.GetUserDefinedLabelDefinitions()
        Dim definitionControls As New List(Of LabelContractControl)
        For Each keyValuePair As KeyValuePair(Of Integer, List(Of LabelContract)) In LabelController.GetLabelContractsWithFileSelections
            definitionControls.Add(New LabelContractControl(keyValuePair.Value))
        Next

        ' Disposing a child removes it from the panel, so index 0 holds the next remaining control
        ' and the loop ends once the panel is empty.
        While DefinitionsLayoutPanel.Controls.Count > 0
            DefinitionsLayoutPanel.Controls(0).Dispose()
        End While
        DefinitionsLayoutPanel.Controls.Clear()

        For Each definitionControl As LabelContractControl In definitionControls
            AddDefinitions(definitionControl)
        Next
    End Sub

    Public Sub AddDefinitions(ByVal definition As LabelContractControl)
        ' This control re-raises the editor's printer selection as its own SelectingPrinter event
        ' with a fixed message.
        AddHandler definition.SelectingPrinter, New EventHandler(Of TypeEventArgs(Of String))(AddressOf fireSelectingPrinter)
        AddHandler definition.RemovingControl, New EventHandler(AddressOf RemoveControl)
        ' A running offset is used, so the first control gets an offset of 0, the second 1, and so
        ' on, and an offset is never reused after a removal.
        Dim controlCount As Integer = _nextTemproraryIdOffset
        _nextTemproraryIdOffset += 1
        ' use the control count to create a unique temproray id to tie the control with the layout location
        definition.TemproraryId += controlCount
        DefinitionsLayoutPanel.Controls.Add(definition)
    End Sub

    Public Event SelectingPrinter(ByVal sender As Object, ByVal e As Utilities.Contracts.TypeEventArgs(Of String))

    Public Sub ResetDefinitions()
        _definitionControls = New List(Of LabelContractControl)
        LabelController.RemoveLabelContracts()
        DefinitionsLayoutPanel.Controls.Clear()
    End Sub

    Public Sub SaveDefinitions()
        ' When no editor has a contract selected, nothing is saved and the panel is not reloaded.
        If compileLabelDefinitionsCount() > 0 Then
            LabelController.SaveDefinitions(_definitions)
            'reload the definitions so that the database values are synced to the control.
            LoadDefinitionsIntoControls()
        End If
    End Sub

    Public Sub SetPrinterName(ByVal priterName As String)

    End Sub
#End Region


#Region " Private Methods "
    Private Sub LabelContractsControl_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadDefinitionsIntoControls()
    End Sub

    Private Function compileLabelDefinitionsCount() As Integer
        ' Editors with no selection are skipped, and the returned count covers everything in
        ' _definitions, including anything already there before the call.
        For Each control As LabelContractControl In DefinitionsLayoutPanel.Controls
            Dim definition As LabelContract = control.SelectedLabelContract
            If definition IsNot Nothing Then
                _definitions.Add(definition)
            End If
        Next

        Return _definitions.Count
    End Function

    Private Sub btnAddLabelContract_Click(sender As Object, e As EventArgs) Handles btnAddLabelContract.Click
        Dim labelContractControl As New LabelContractControl(LabelController.GetSelectableFileContracts)

        AddDefinitions(labelContractControl)
    End Sub

    Private Sub fireSelectingPrinter()
        ' The handler ignores what the editor sent and always passes the same text.
        RaiseEvent SelectingPrinter(Me, New TypeEventArgs(Of String)("Printer Selected"))
    End Sub

    Private Sub RemoveControl(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim removedControl As LabelContractControl = DirectCast(sender, LabelContractControl)
        If removedControl IsNot Nothing Then
            For Each baseControl As Control In DefinitionsLayoutPanel.Controls
                If TypeOf baseControl Is LabelContractControl Then
                    Dim control As LabelContractControl = DirectCast(baseControl, LabelContractControl)
                    ' Ids are compared rather than references, so any panel entry with the same id
                    ' as the sender is removed.
                    If (control.TemproraryId = removedControl.TemproraryId) Then
                        DefinitionsLayoutPanel.Controls.Remove(control)
                    End If
                End If
            Next
        End If
    End Sub

#End Region

End Class
End Namespace
