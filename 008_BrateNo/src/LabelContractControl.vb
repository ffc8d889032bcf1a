' A user control that edits one label contract, picked from a combo box of contracts. The list
' constructor loads the contract flagged as currently selected into the editors. The change
' handlers then write each edit straight back into the held contract in _contract. The handlers
' dereference that field, so it must be set before any editor value changes. Other code is told
' through events when a printer is to be chosen or the control should be removed.
Imports Telerik.Windows.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.Data.Mask
Namespace BrateNo
''' <summary>
''' Control for displaying and editing label contracts.
''' </summary>
Public Class LabelContractControl
    ''' <summary>
    ''' The contract being edited. Every editor's change handler writes into this object rather than
    ''' into a copy.
    ''' </summary>
    Protected _contract As LabelContract

    ''' <summary>
    ''' Placeholder entry at index 0 of the contract combo. The selection handler compares
    ''' SelectedItem.ToString against it so that picking the blank entry changes nothing.
    ''' </summary>
    Protected Const _blankComboItem As String = ""
    Private _tempId As Integer = 0
    ''' <summary>
    ''' Raised with an empty string as its argument, and only while a contract is held.
    ''' </summary>
    Public Event SelectingPrinter As EventHandler(Of Utilities.Contracts.TypeEventArgs(Of String))
    Public Event RemovingControl As EventHandler

    ''' <summary>
    ''' Creates a new control for editing a label contract.
    ''' </summary>
    ''' <param name="selectableContracts">List of all possible contracts that can be edited.</param>
    Public Sub New(ByVal selectableContracts As List(Of LabelContract))
        Me.New()

        ' Me.New() has already added the blank placeholder, so each contract lands after it and
        ' IndexOf returns its position counting that entry.
        For Each c As LabelContract In selectableContracts
            cmbContractFileName.Items.Add(c)
            If c.IsCurrentlySelected Then
                cmbContractFileName.SelectedIndex = cmbContractFileName.Items.IndexOf(c)


                ' Maps the enum to the combo text that cmbPrinterSelection_SelectedIndexChanged
                ' maps back. For example, Return becomes "Return Label" and reads back as Return.
                ' A type matching none of the three branches stays "None".
                Dim printerName As String = "None"
                If c.PrinterType = LabelPrinterType.Primary Then
                    printerName = "Primary"
                ElseIf c.PrinterType = LabelPrinterType.Secondary Then
                    printerName = "Secondary"
                ElseIf c.PrinterType = LabelPrinterType.Return Then
                    printerName = "Return Label"
                End If

                ' _contract must be assigned before the printer box, text boxes and check box are
                ' set, because their change handlers write through it.
                _contract = c
                cmbPrinterSelection.Text = printerName
                txtDisplayName.Text = _contract.Name
                txtConditional.Text = _contract.Condition.Expression
                BatchScanningCheckBox.Checked = _contract.BatchScanningLabel
                ' CheckedChanged fires only when the value actually changes, so the handler is
                ' called directly to apply the enabled state of the printer controls in every
                ' case.
                BatchScanningCheckBox_CheckedChanged(Nothing, Nothing)
            End If
        Next

        ' When no contract is flagged as selected, the control edits a new contract instead.
        If _contract Is Nothing Then _contract = New LabelContract(modMain.LabelResourcePath)

    End Sub

    Public Property TemproraryId As Integer
        Get
            Return _tempId
        End Get
        Set(value As Integer)
            _tempId = value
        End Set
    End Property

    ''' <summary>
    ''' Creates a new label contract control set to create a new label contract
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.cmbContractFileName.Items.Clear()
        ' Contracts show without their extension but are valued by their full file name.
        Me.cmbContractFileName.DisplayMember = "FileNameWithoutExstension"
        Me.cmbContractFileName.ValueMember = "FileName"
        Me.cmbContractFileName.SelectedIndex = -1
        Me.cmbContractFileName.Items.Add(_blankComboItem)
    End Sub

    Public Sub SetPrinterName(ByVal name As String)
    End Sub

    Protected Overridable Sub cmbContractName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContractFileName.SelectedIndexChanged
        ' SelectedIndexChanged can fire during construction before _contract is set, hence the
        ' null check below.
        If cmbContractFileName.SelectedIndex > -1 AndAlso cmbContractFileName.SelectedItem.ToString <> _blankComboItem Then

            Dim newContract As LabelContract = cmbContractFileName.SelectedItem
            If _contract IsNot Nothing Then
                ' Only the file name is copied into the held contract, so name, condition, printer
                ' and batch settings already edited are kept.
                _contract.FileName = newContract.FileName
            End If

        End If
    End Sub

    Public Overridable ReadOnly Property SelectedLabelContract As LabelContract
        Get
            Return _contract
        End Get
    End Property

    Public ReadOnly Property PrinterName As String
        Get
            Return String.Empty
        End Get
    End Property

    Protected Sub cmbPrinterSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrinterSelection.SelectedIndexChanged
        If Me.cmbPrinterSelection.Text = "Primary" Then
            _contract.PrinterType = LabelPrinterType.Primary
        ElseIf Me.cmbPrinterSelection.Text = "Secondary" Then
            _contract.PrinterType = LabelPrinterType.Secondary
        ElseIf Me.cmbPrinterSelection.Text = "Return Label" Then
            _contract.PrinterType = LabelPrinterType.Return
        Else
            _contract.PrinterType = LabelPrinterType.None
        End If
    End Sub


    Private Sub txtPrinter_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)

        Dim ed As DevExpress.XtraEditors.ButtonEdit = sender

        If Me._contract IsNot Nothing Then
            RaiseEvent SelectingPrinter(Me, New Utilities.Contracts.TypeEventArgs(Of String)(String.Empty))
        Else

        End If
    End Sub

    Private Sub txtConditional_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConditional.TextChanged
        ' A fixed always-true or always-false condition is replaced by an editable
        ' BooleanCondition holding the typed text. An existing BooleanCondition is updated in
        ' place, and any other condition type is left as is.
        If TypeOf _contract.Condition Is AlwaysTrueCondition Or TypeOf _contract.Condition Is AlwaysFalseCondition Then
            _contract.Condition = New BooleanCondition() With {.Expression = Me.txtConditional.Text}
        ElseIf TypeOf _contract.Condition Is BooleanCondition Then
            _contract.Condition.Expression = Me.txtConditional.Text
        End If
    End Sub

    Private Sub txtDisplayName_TextChanged(sender As Object, e As System.EventArgs) Handles txtDisplayName.TextChanged
        _contract.Name = Me.txtDisplayName.Text
    End Sub

    Private Sub lnkRemove_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemove.LinkClicked
        RaiseEvent RemovingControl(Me, e)
    End Sub

    Private Sub BatchScanningCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles BatchScanningCheckBox.CheckedChanged
        _contract.BatchScanningLabel = Me.BatchScanningCheckBox.Checked
        ' A batch scanning label clears and locks the printer choice. Unchecking re-enables the
        ' choice but does not restore the earlier text.
        If Me.BatchScanningCheckBox.Checked Then
            Me.lblPrinterDefinitions.Enabled = False
            Me.cmbPrinterSelection.Text = ""
            Me.cmbPrinterSelection.Enabled = False
        Else
            Me.lblPrinterDefinitions.Enabled = True
            Me.cmbPrinterSelection.Enabled = True
        End If
    End Sub
End Class
End Namespace
