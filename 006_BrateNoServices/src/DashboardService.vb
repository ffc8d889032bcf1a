Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Processors
Imports BrateNo.Common.Core

''' <summary>
''' Wraps DashboardProcessor. SecurityProcessor is used only by GetWidgetCategories to drop widgets
''' the user may not view.
''' </summary>
Public Class DashboardService
    Private _securityProcessor As Lazy(Of SecurityProcessor)
    Private _dashboardProcessor As Lazy(Of DashboardProcessor)
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Creates a new DashboardService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Creates a new DashboardService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    ''' <param name="connectionString">The connection string to the databased used for the service.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeProcessors()
        _dashboardProcessor = New Lazy(Of DashboardProcessor)(Function() _LoadDashboardProcessor())
        ' Separate lazies, so the security processor is never built unless GetWidgetCategories
        ' filters for a user.
        _securityProcessor = New Lazy(Of SecurityProcessor)(Function() _LoadSecurityProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadDashboardProcessor() As DashboardProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DashboardProcessor()
        End If

        Return New DashboardProcessor(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadSecurityProcessor() As SecurityProcessor
        ' Both processors use the same connection string and the same whitespace fallback, so they
        ' always target the same source.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New SecurityProcessor()
        End If

        Return New SecurityProcessor(_connectionString)
    End Function
    ''' <summary>
    ''' Deletes Dashboard, UserDashboard, DashboardWidget rows by dashboardId.
    ''' </summary>
    ''' <param name="dashboardId">Identifies the dashboard to delete.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub DeleteDashboard(dashboardId As Long)
        _dashboardProcessor.Value.DeleteDashboard(dashboardId)
    End Sub

    ''' <summary>
    ''' Checks if dashboard name exist
    ''' </summary>
    ''' <param name="dashboardName">Name of dashboard</param>
    ''' <param name="dashboardIdToIgnore">Dashboard Id to ignore</param>
    ''' <returns>Boolean</returns>
    ''' <remarks>Returns the comparison as a Boolean</remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function DoesDashboardNameExist(dashboardName As String, dashboardIdToIgnore As Integer) As Boolean
        Return _dashboardProcessor.Value.DoesDashboardNameExist(dashboardName, dashboardIdToIgnore)
    End Function

    ''' <summary>
    ''' Returns widget categories, removing widgets the user may not view when security filtering is
    ''' requested. A category left with no widgets is removed from the result even when no filtering
    ''' is done.
    ''' </summary>
    Public Function GetWidgetCategories(criteria As DashboardCriteria) As List(Of WidgetCategory)
        Dim widgets = _dashboardProcessor.Value.GetWidgetCategories(criteria)

        ' With FilterForSecurity set but no UserId, nothing is removed. Only the empty-category
        ' step at the end still applies.
        If criteria.FilterForSecurity Then
            If criteria.UserId.HasValue Then
                For Each item In widgets
                    ' Removals are collected first and applied after the loop, because the Where
                    ' query enumerates item.Widgets lazily and removing during it would change the
                    ' collection under its own enumerator.
                    Dim widgetToRemove = New List(Of WidgetEntity)()
                    ' Widgets with a blank or missing ViewSecurityKeyId are never checked and are
                    ' always kept.
                    For Each widget In item.Widgets.Where(Function(widget1) Not String.IsNullOrWhiteSpace(widget1.ViewSecurityKeyId))
                        ' One authorization call per keyed widget, repeated for duplicate keys.
                        ' For example, 3 categories with 4 keyed widgets each make 12 calls.
                        Dim userIsAuthorized = _securityProcessor.Value.IsUserAuthorized(criteria.UserId.Value, widget.ViewSecurityKeyId)
                        If Not userIsAuthorized Then
                            widgetToRemove.Add(widget)
                        End If
                    Next
                    If widgetToRemove.Any() Then
                        For Each widget In widgetToRemove
                            ' Changes the category objects returned by the processor in place
                            ' rather than building copies.
                            item.Widgets.Remove(widget)
                        Next
                    End If
                Next
            End If
        End If

        ' Example: a category whose only widget was hidden, or which had none to begin with, is
        ' left out of the list.
        Return widgets.Where(Function(item) item.Widgets.Any()).ToList()
    End Function
    ''' <summary>
    ''' Using a widget name and dashboard Id, the widget name is validated.
    ''' </summary>
    ''' <param name="widgetName">Widget name</param>
    ''' <param name="dashboardId">Dashboard Id</param>
    ''' <returns>boolean value of whether the widget name is used for the dashboardId supplied. </returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function IsWidgetNameUsed(widgetName As String, dashboardId As Long) As Boolean
        Return _dashboardProcessor.Value.IsWidgetNameUsed(widgetName, dashboardId)
    End Function
    ''' <summary>
    ''' Saves the dashboard.
    ''' </summary>
    ''' <param name="currentDashboard">The dashboard entity that contains the data to be saved.</param>
    ''' <returns>Returns a list of validationItems to be displayed as a list of messages.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function SaveDashboard(ByRef currentDashboard As DashboardEntity) As List(Of ValidationItem)
        Return _dashboardProcessor.Value.SaveDashboard(currentDashboard)
    End Function

    ''' <summary>
    ''' Saves user dashboard widgets 
    ''' </summary>
    ''' <param name="currentUserDashboardWidgets">Contains a list of User Dashboard Widgets that needs to be saved.</param>
    ''' <param name="dashboardId">Dashboard Id</param>
    ''' <param name="userId">User Id</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub SaveUserDashboardWidgets(currentUserDashboardWidgets As List(Of Common.Entities.UserDashboardWidgetEntity), dashboardId As Long, userId As Integer?)
        _dashboardProcessor.Value.SaveUserDashboardWidgets(currentUserDashboardWidgets, dashboardId, userId)
    End Sub
    ''' <summary>
    ''' Gets dashboard widgets through criteria for Dashboard Id
    ''' </summary>
    ''' <param name="dashboardId">Identifys the User Dashboard</param>
    ''' <returns>list of UserDashboardLoader</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetDashboardWidgets(dashboardId As Long) As List(Of Common.POCO.UserDashboardLoader)
        Return _dashboardProcessor.Value.GetDashboardWidgets(dashboardId)
    End Function

    ''' <summary>
    ''' GetUserDashboardList()
    ''' Gets UserDashboard entities through criteria.
    ''' </summary>
    ''' <returns>Returns a list of UserDashboard</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetUserDashboardList(userId As Integer, countyDashboardLayout As String, publicDashboardLayout As String) As List(Of UserDashboard)
        Return _dashboardProcessor.Value.GetUserDashboardList(userId)
    End Function

    ''' <summary>
    ''' Get UserDashboardWidgets
    ''' This will return widget detail that we need to display.
    ''' </summary>
    ''' <param name="userId">User Id</param>
    ''' <param name="dashboardId">Dashboard Id</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetUserDashboardWidgets(userId As Integer, dashboardId As Integer) As List(Of UserDashboardLoader)
        Return _dashboardProcessor.Value.GetUserDashboardWidgets(userId, dashboardId)
    End Function

    ''' <summary>
    ''' Gets the Dashboard object by id.
    ''' </summary>
    ''' <param name="dashboardId">identifies the dashboard to retrieve.</param>
    ''' <returns>returns a dashboardEntity.</returns>
    ''' <remarks>This method will retrieve the dashboard Object if it exist in the database.</remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetDashboardById(dashboardId As Long) As DashboardEntity
        Return _dashboardProcessor.Value.GetDashboardById(dashboardId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetWidgetIdFromInternalKey(internalId As Integer) As Integer
        Return _dashboardProcessor.Value.GetWidgetIdFromInternalKey(internalId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetWidgetIdFromName(widgetName As String) As Integer
        Return _dashboardProcessor.Value.GetWidgetIdFromName(widgetName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function ValidateDashboard(currentDashboard As DashboardEntity) As List(Of ValidationItem)
        Return _dashboardProcessor.Value.ValidateDashboard(currentDashboard)
    End Function

End Class
