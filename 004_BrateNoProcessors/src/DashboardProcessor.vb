' Sits between callers and two data-access objects and adds validation, permission filtering and
' list shaping on top of dashboard and widget storage calls. Both constructors only record an
' optional connection string and wrap each data-access object in a Lazy, so neither is built until
' a method first reads its Value. The loader then picks the connection-string constructor or the
' default one. Most public methods forward straight to the dashboard store. GetWidgetCategories,
' GetUserDashboardList and GetUserDashboardWidgets reshape the lists they get back, and
' SaveDashboard runs ValidateDashboard first and writes only when it reports nothing.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL
''' <summary>
''' <para>This class is the local processor for dashboards. It contains all of the functions necessary to retrieve, save and delete dashboards and the widgets that can be used with dashboards.</para>
''' </summary>
''' <remarks></remarks>
Public Class DashboardProcessor

    ''' <summary>
    ''' Built on first use, and only GetUserDashboardList reads it, to check the user's permissions.
    ''' </summary>
    Private _userDal As Lazy(Of UserDal)
    ''' <summary>
    ''' Backs every other public method and is created by _LoadDashboardDal on first Value access.
    ''' </summary>
    Private _dashboardDal As Lazy(Of DashboardDal)

    ''' <summary>
    ''' Stays Nothing under the parameterless constructor, which makes both loaders fall back to the
    ''' data-access defaults.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New()
        'This sub is used when ther processor needs to be instantiated from the UI
        'We initialize the DALs.
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New(ByVal connectionString As String)
        'This init function will be called on Web Services.
        _connectionString = connectionString
        ' The Lazy loaders read this field only when first evaluated, which is after construction,
        ' so they see the value set above.
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Sub DeleteDashboard(dashboardId As Long)
        _dashboardDal.Value.DeleteDashboard(dashboardId)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function DoesDashboardNameExist(ByVal dashboardName As String, dashboardIdToIgnore As Integer) As Boolean
        Return _dashboardDal.Value.DoesDashboardNameExist(dashboardName, dashboardIdToIgnore)
    End Function

    ''' <summary>
    ''' When criteria.IncludeAllCategory is false, the stored categories are returned exactly as
    ''' loaded.
    ''' </summary>
    Public Function GetWidgetCategories(ByVal criteria As DashboardCriteria) As List(Of WidgetCategory)
        Dim categories As List(Of WidgetCategory) = _dashboardDal.Value.GetWidgetCategories(criteria)

        If criteria.IncludeAllCategory Then
            'If IncludeAllCategory, then create a list of widgets in all categories.
            'Add that unique list of widgets to the "All" category widget list
            Dim allWidgets = New List(Of WidgetEntity)
            For Each cat In categories
                For Each widget In cat.Widgets
                    ' Dedupes by Id, so a widget found in several categories keeps only its first
                    ' occurrence; duplicates are never added, so SingleOrDefault sees at most one
                    ' match.
                    Dim devWidget As WidgetEntity = (From item In allWidgets Where item.Id = widget.Id).SingleOrDefault
                    If devWidget Is Nothing Then
                        allWidgets.Add(widget)
                    End If
                Next
            Next
            ' For example, category A with widgets 1 and 2 and category B with widgets 2 and 3
            ' give an "All" entry with Id 0. It holds widgets 1, 2 and 3 sorted by Name and is
            ' placed ahead of A and B.
            categories.Insert(0, New WidgetCategory() With {.Name = "All", .Id = 0, .Widgets = (From item In allWidgets Order By item.Name).ToList})
        End If
        Return categories
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function GetWidgetIdFromName(ByVal widgetName As String) As Integer
        Return _dashboardDal.Value.GetWidgetIdFromName(widgetName)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function IsWidgetNameUsed(ByVal widgetName As String, dashboardId As Long) As Boolean
        Return _dashboardDal.Value.IsWidgetNameUsed(widgetName, dashboardId)
    End Function

    ''' <summary>
    ''' Returns the validation items, and an empty list means the dashboard was written. Id 0 marks
    ''' an unsaved dashboard and goes to AddDashboard; any other Id goes to UpdateDashboard.
    ''' </summary>
    Public Function SaveDashboard(ByRef currentDashboard As DashboardEntity) As List(Of Common.Core.ValidationItem)
        Dim errors As List(Of Common.Core.ValidationItem) = ValidateDashboard(currentDashboard)
        If Not errors.Any Then
            If currentDashboard.Id = 0 Then
                _dashboardDal.Value.AddDashboard(currentDashboard)
            Else
                _dashboardDal.Value.UpdateDashboard(currentDashboard)
            End If
        End If
        Return errors
    End Function

    Public Sub SaveUserDashboardWidgets(currentUserDashboardWidgets As List(Of UserDashboardWidgetEntity), dashboardId As Long, userId As Integer?)
        ' A null or empty list clears all widgets of the dashboard rather than saving nothing.
        ' Otherwise only the list itself is handed on, without dashboardId.
        If currentUserDashboardWidgets Is Nothing OrElse currentUserDashboardWidgets.Count = 0 Then
            _dashboardDal.Value.RemoveDashboardWidgets(dashboardId)
        Else
            _dashboardDal.Value.SaveUserDashboardWidgets(currentUserDashboardWidgets)
        End If
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function GetDashboardWidgets(dashboardId As Long) As List(Of UserDashboardLoader)
        Return _dashboardDal.Value.GetDashboardWidgets(dashboardId)
    End Function

    Public Function GetUserDashboardList(userId As Integer) As List(Of UserDashboard)
        ' Three separate permission checks are made: viewing the default dashboard, viewing shared
        ' dashboards (passed into the query), and adding dashboards.
        Dim authorizedToViewDefaultDashboard = _userDal.Value.IsUserAuthorized(userId, "dash_view_default_dashboard")
        Dim authorizedToViewShared = _userDal.Value.IsUserAuthorized(userId, "dash_view_shared")
        Dim dashboards = _dashboardDal.Value.GetUserDashboardList(userId, authorizedToViewShared)
        If Not authorizedToViewDefaultDashboard Then
            ' Without default-dashboard permission, entries are removed by exact name match, so
            ' any entry named "County Dashboard" disappears from the list.
            dashboards.RemoveAll(Function(x) x.Name = "County Dashboard")
        End If
        dashboards = (From x In dashboards Order By x.Name).ToList
        ' The "Add New..." entry with Id -1 is appended after sorting, so it stays last instead of
        ' being ordered among the real names.
        If _userDal.Value.IsUserAuthorized(userId, "dash_add_dashboard") Then
            Dim addNew As New UserDashboard() With {.Id = -1, .Name = "Add New..."}
            dashboards.Add(addNew)
        End If
        Return dashboards
    End Function

    Public Function GetUserDashboardWidgets(userId As Integer, dashboardId As Integer) As List(Of UserDashboardLoader)
        Dim dashboardWidgets = _dashboardDal.Value.GetUserDashboardWidgets(userId, dashboardId)
        ' When any row carries a UserId, rows without one are dropped, so the user's own layout
        ' replaces the rest. For example, rows with UserId 7, 7 and Nothing reduce to the two
        ' UserId 7 rows, while a list where every UserId is Nothing comes back unchanged.
        If (From x In dashboardWidgets Where x.UserId.HasValue).Any Then dashboardWidgets.RemoveAll(Function(x) Not x.UserId.HasValue)
        Return dashboardWidgets
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function GetDashboardById(dashboardId As Long) As DashboardEntity
        Return _dashboardDal.Value.GetDashboardById(dashboardId)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function GetWidgetIdFromInternalKey(internalId As Integer) As Integer
        Return _dashboardDal.Value.GetWidgetIdFromInternalKey(internalId)
    End Function

    Public Function ValidateDashboard(currentDashboard As DashboardEntity) As List(Of Common.Core.ValidationItem)
        Dim items As New List(Of Common.Core.ValidationItem)
        ' The current Id is passed as the one to ignore, so an existing dashboard keeping its own
        ' name is not reported as a duplicate. The lookup runs before the blank check, so both
        ' messages can be returned together.
        Dim nameExists As Boolean = _dashboardDal.Value.DoesDashboardNameExist(currentDashboard.Name, currentDashboard.Id)
        If String.IsNullOrWhiteSpace(currentDashboard.Name) Then
            items.Add(New Common.Core.ValidationItem("Please enter a valid name for the new dashboard.", Common.Enums.ErrorSeverity.ValidationIssue))
        End If
        If nameExists Then
            items.Add(New Common.Core.ValidationItem("A dashboard with that name already exists.  Please enter a different name.", Common.Enums.ErrorSeverity.ValidationIssue))
        End If
        Return items
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Sub _InitializeDals()
        ' The lambdas defer construction, so no data-access object is created until a method first
        ' needs it.
        _dashboardDal = New Lazy(Of DashboardDal)(Function() _LoadDashboardDal())
        _userDal = New Lazy(Of UserDal)(Function() _LoadUserDal())
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Function _LoadDashboardDal() As DashboardDal
        ' A null, empty or whitespace-only string selects the parameterless constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DashboardDal
        Else
            Return New DashboardDal(_connectionString)
        End If
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Function _LoadUserDal() As UserDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UserDal
        Else
            Return New UserDal(_connectionString)
        End If
    End Function

End Class
