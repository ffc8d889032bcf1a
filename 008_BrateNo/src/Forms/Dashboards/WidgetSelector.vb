' Lets the user browse widget categories and add chosen widgets to the dashboard passed to the
' constructor. The constructor loads the categories. Picking a category fills the widget list, and
' a selection there enables the Add button. Each click on Add builds one user widget record per
' selected widget and hands it to the dashboard.
Imports BrateNo.Controls.Dashboards
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Services

Namespace BrateNo.Forms.Dashboards
Public Class WidgetSelector

#Region "Fields"
    ''' <summary>
    ''' Set once in the constructor; every added widget is passed to this dashboard.
    ''' </summary>
    Private ReadOnly _mainDashboard As MainDashboard
#End Region


#Region "Constructors"
    Public Sub New(ByVal dashboard As MainDashboard)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _mainDashboard = dashboard

        ' Runs after InitializeComponent so the list boxes already exist when they are bound.
        _LoadCategories()

    End Sub
#End Region


#Region "Event Handlers"
    Private Sub ButtonAddWidget_Click(sender As Object, e As EventArgs) Handles ButtonAddWidget.Click
        For Each selectedWidget As WidgetEntity In ListBoxWidgets.SelectedItems

            Dim userWidget As New UserDashboardWidgetEntity()
            userWidget.DisplayIndex = -1
            userWidget.DisplayStack = 1
            userWidget.DocumentName = ""
            userWidget.UserId = CurrentUser.UserID
            userWidget.WidgetId = selectedWidget.Id

            ' Makes one call per selected widget, keyed by its InternalKey; the form stays open so
            ' more can be added.
            _mainDashboard.AddWidget(selectedWidget.InternalKey, userWidget, True)

        Next
    End Sub
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Close()
    End Sub
    Private Sub ListBoxCategories_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxCategories.SelectedIndexChanged

        Dim selectedCategory = TryCast(ListBoxCategories.SelectedItem, WidgetCategory)

        If selectedCategory IsNot Nothing Then
            ListBoxWidgets.DataSource = selectedCategory.Widgets
            ListBoxWidgets.DisplayMember = "Name"
            ListBoxWidgets.ValueMember = "Id"
            ' Clears the selection after rebinding, so nothing in the new list starts out
            ' selected.
            ListBoxWidgets.SelectedItems.Clear()
        End If

    End Sub
    Private Sub ListBoxWidgets_SelectedValueChanged(sender As Object, e As EventArgs) Handles ListBoxWidgets.SelectedValueChanged
        ' Add stays enabled only while at least one widget is selected.
        ButtonAddWidget.Enabled = ListBoxWidgets.SelectedItems.Count > 0
    End Sub
#End Region


#Region "Private Methods"
    Private Sub _LoadCategories()

        Dim crit = New DashboardCriteria With {.IncludeAllCategory = True, .UserId = CurrentUser.UserID, .FilterForSecurity = True}
        Dim ds = New DashboardService(SqlConnectionString)
        Dim categoryList = ds.GetWidgetCategories(crit)

        ' Display and value members are set before DataSource, so the first binding already uses
        ' them.
        ListBoxCategories.DisplayMember = "NameAndCount"
        ListBoxCategories.ValueMember = "Id"
        ListBoxCategories.DataSource = categoryList

    End Sub
#End Region


End Class
End Namespace
