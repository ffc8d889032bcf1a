' Dialog that collects a name, a sharing flag and a widget layout for a new dashboard. The OK
' handler validates first, then builds a DashboardEntity and stores it in CreatedDashboard before
' closing with DialogResult.OK. SelectedLayout translates between the layout enum and five radio
' buttons. Each radio button is highlighted while it is checked.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace BrateNo.Forms.Dashboards
Public Class NewDashboardForm
    Public Property CreatedDashboard As DashboardEntity
    ''' <summary>
    ''' The getter and setter mirror each other, and both fall back to the two-column choice.
    ''' Setting an undefined enum value checks TwoColumnRadioButton, and reading it back then gives
    ''' DoubleFull.
    ''' </summary>
    Public Property SelectedLayout As WidgetLayouts
        Get
            If SingleStackRadioButton.Checked Then
                Return WidgetLayouts.SingleFull
            ElseIf TwoColumnRadioButton.Checked Then
                Return WidgetLayouts.DoubleFull
            ElseIf WideLeftRadioButton.Checked Then
                Return WidgetLayouts.WideLeft
            ElseIf WideRightRadioButton.Checked Then
                Return WidgetLayouts.WideRight
            ElseIf RadioButtonThreeColumn.Checked Then
                Return WidgetLayouts.ThreeColumn
            Else
                Return WidgetLayouts.DoubleFull
            End If
        End Get
        Set(value As WidgetLayouts)
            If value = WidgetLayouts.SingleFull Then
                SingleStackRadioButton.Checked = True
            ElseIf value = WidgetLayouts.DoubleFull Then
                TwoColumnRadioButton.Checked = True
            ElseIf value = WidgetLayouts.WideLeft Then
                WideLeftRadioButton.Checked = True
            ElseIf value = WidgetLayouts.WideRight Then
                WideRightRadioButton.Checked = True
            ElseIf value = WidgetLayouts.ThreeColumn Then
                RadioButtonThreeColumn.Checked = True
            Else
                TwoColumnRadioButton.Checked = True
            End If
        End Set
    End Property

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' The validator shows its own error message, so returning here just keeps the dialog open
        ' for correction.
        If Not _IsFormValid() Then Exit Sub

        CreatedDashboard = New DashboardEntity()
        CreatedDashboard.Id = 0
        ' The name is trimmed exactly as the validator trimmed it, so the stored name is the one
        ' that passed the duplicate check.
        CreatedDashboard.Name = NameTextBox.Text.Trim
        CreatedDashboard.UserId = CurrentUser.UserID
        CreatedDashboard.IsShared = SharedCheckBox.Checked
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' The dialog closes without setting DialogResult, and CreatedDashboard stays Nothing.
        Me.Close()
    End Sub

    Private Function _IsFormValid() As Boolean
        Dim _isValid As Boolean = True

        Dim _dashboardService As New Services.DashboardService(SqlConnectionString)
        ' This rejects blank or whitespace-only names and the literal "Add New...". Because of the
        ' ElseIf, the duplicate-name lookup runs only once this check passes.
        If NameTextBox.Text.Trim = "" Or NameTextBox.Text.Trim = "Add New..." Then
            _isValid = False
            MessageBox.Show("Please enter a valid name for the new dashboard.", "Invalid Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf _dashboardService.DoesDashboardNameExist(NameTextBox.Text.Trim, 0) Then
            _isValid = False
            MessageBox.Show("A dashboard with that name already exists.  Please enter a different name.", "Name Exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return _isValid
    End Function

    ''' <summary>
    ''' One handler serves all five buttons. Each event recolors only its sender, so a button losing
    ''' its check returns to white.
    ''' </summary>
    Private Sub LayoutRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles WideLeftRadioButton.CheckedChanged, RadioButtonThreeColumn.CheckedChanged, WideRightRadioButton.CheckedChanged, TwoColumnRadioButton.CheckedChanged, SingleStackRadioButton.CheckedChanged
        Dim _rb As RadioButton = CType(sender, RadioButton)
        If _rb.Checked Then
            _rb.BackColor = Color.LightSteelBlue
        Else
            _rb.BackColor = Color.White
        End If
    End Sub
End Class
End Namespace
