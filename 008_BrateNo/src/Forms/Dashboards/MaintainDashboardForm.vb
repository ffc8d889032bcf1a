' Edits or deletes one dashboard in a dialog. The constructor fills the name box and shared check
' box from the dashboard. OK copies those values back and saves through the dashboard service.
' Delete asks for confirmation first. Both paths end with DialogResult OK, so the caller reads
' CurrentDashboard afterwards, and it is Nothing after a delete.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core

Namespace BrateNo.Forms.Dashboards
Public Class MaintainDashboardForm

    ''' <summary>
    ''' True only while _LoadFormFromCurrent writes dashboard values into the controls.
    ''' </summary>
    Private Property IsLoading As Boolean

    Public Property CurrentDashboard As DashboardEntity
    Public Property OriginalDashboard As DashboardEntity

    Public Sub New(dashboard As DashboardEntity)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CurrentDashboard = dashboard
        OriginalDashboard = dashboard
        _LoadFormFromCurrent()
    End Sub
#Region "Form Control Events"
    Private Sub ButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelete.Click
        Dim msg As String
        ' Shared dashboards get a stronger warning, since deleting them may affect other users.
        If CurrentDashboard.IsShared Then
            msg = "This is a shared dashboard and deleting it may affect other users. Are you sure you want to delete this dashboard?"
        Else
            msg = "Are you sure you want to delete this dashboard?"
        End If

        Const cap As String = "Delete Dashboard"
        Dim result As DialogResult = MessageBox.Show(msg, cap, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = System.Windows.Forms.DialogResult.Yes Then
            Dim service As New Services.DashboardService(SqlConnectionString)
            service.DeleteDashboard(CurrentDashboard.Id)
            ' Clearing this lets the caller tell a delete apart from a save, since both return OK.
            CurrentDashboard = Nothing
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub OkButton_Click(sender As System.Object, e As System.EventArgs) Handles OkButton.Click
        CurrentDashboard.Name = Me.NameTextBox.Text
        ' Saving records the current user as the dashboard's user, replacing any earlier value.
        CurrentDashboard.UserId = CurrentUser.UserID
        CurrentDashboard.IsShared = Me.SharedCheckBox.Checked

        Dim service As New Services.DashboardService(SqlConnectionString)

        Dim success As Boolean
        ' Returns validation messages, and an empty collection means the save succeeded.
        Dim validations = service.SaveDashboard(CurrentDashboard)

        If Not validations.Any Then
            success = True
        Else
            ' Keeps the form open while the messages show. The close goes ahead only if the user
            ' answers the messages dialog with OK.
            Me.DialogResult = Windows.Forms.DialogResult.None
            Dim validationsResult As DialogResult
            Using displayValidationsForm As New BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm(validations)
                validationsResult = displayValidationsForm.ShowDialog(Me)
            End Using
            If validationsResult = Windows.Forms.DialogResult.OK Then success = True
        End If

        If success Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Closes without saving, because control values reach CurrentDashboard only in OkButton_Click.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub
#End Region

    Private Sub _LoadFormFromCurrent()
        IsLoading = True


        Me.NameTextBox.Text = CurrentDashboard.Name
        Me.SharedCheckBox.Checked = CurrentDashboard.IsShared

        IsLoading = False
    End Sub
End Class
End Namespace
