' Reads and writes dashboards, widget catalogs, widgets and the widget rows placed on each
' dashboard, all through BrateNoDataContext. The connection string is the only state the class
' holds, and each public method opens its own context on it and disposes that context before
' returning. Because of that, returned entities and loaders are cut off from any context, and
' changes to them are saved only when passed back to AddDashboard, UpdateDashboard or
' SaveUserDashboardWidgets. SaveUserDashboardWidgets and RemoveDashboardWidgets share one removal
' helper, which runs on the caller's context so it can join the caller's transaction.
Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
''' <summary>
''' Dal for dashboard/widgets.
''' </summary>
Public Class DashboardDal
#Region "Fields"

    ''' <summary>
    ''' Set once by a constructor and used to open a fresh context in every call.
    ''' </summary>
    Private ReadOnly _connectionString As String

#End Region

#Region "Constructor"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Incomplete)>
    Public Sub New()
        ' The parameterless constructor takes the primary connection string from the application
        ' settings.
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Incomplete)>
    Public Sub New(connectionString As String)
        ' The string is stored as given, so it is first checked only when a method opens a
        ' context.
        _connectionString = connectionString
    End Sub

#End Region

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoApplicationLogic)>
    Public Function AddDashboard(ByVal currentDashboard As DashboardEntity) As Long
        ' The Id is read after SaveChanges, so a key generated by the store is the one returned.
        Using db As New BrateNoDataContext(_connectionString)
            db.DashboardEntities.Add(currentDashboard)
            db.SaveChanges()
            Return currentDashboard.Id
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotNeeded)>
    Public Sub DeleteDashboard(dashboardId As Long)
        Using db As New BrateNoDataContext(_connectionString)
            ' SingleOrDefault throws if two rows share the Id. No match gives Nothing, and the
            ' method then does nothing.
            Dim currentDashboard = (From dashboard In db.DashboardEntities
                                    Where dashboard.Id = dashboardId
                                    Select dashboard).SingleOrDefault()

            If currentDashboard IsNot Nothing Then
                db.DashboardEntities.Remove(currentDashboard)
                db.SaveChanges()
            End If
        End Using
    End Sub

    Public Function GetWidgetCategories(ByVal criteria As DashboardCriteria) As List(Of WidgetCategory)
        Dim widgetCategories As List(Of WidgetCategory)
        Using db As New BrateNoDataContext(_connectionString)
            ' This query stays unexecuted until ToList, so the name filters below are added to the
            ' same SQL.
            Dim query = (From widgetCategoryEntity In db.WidgetCatalogEntities
                         Order By widgetCategoryEntity.Name
                         Select New WidgetCategory() With {.Id = widgetCategoryEntity.Id, .Name = widgetCategoryEntity.Name})

            ' A flag removes its category only when it is set and False. Nothing keeps the
            ' category, so HasWorkflow = Nothing still lists "Workflow". Names must match exactly.
            If (criteria.HasWorkflow.HasValue AndAlso criteria.HasWorkflow = False) Then
                query = query.Where(Function(item) item.Name <> "Workflow")
            End If

            If (criteria.HasErecording.HasValue AndAlso criteria.HasErecording = False) Then
                query = query.Where(Function(item) item.Name <> "eRecording")
            End If

            If (criteria.HasErequests.HasValue AndAlso criteria.HasErequests = False) Then
                query = query.Where(Function(item) item.Name <> "eRequests")
            End If

            widgetCategories = query.ToList()

            ' Each category runs its own widget query while the context is still open, so N
            ' categories cost N + 1 round trips.
            For Each category In widgetCategories
                ' The inner join keeps only widgets linked to the category through the catalog
                ' link table. They are sorted by widget name.
                category.Widgets = (From widget In db.WidgetEntities
                                    Join widgetCatalogWidget In db.WidgetCatalogWidgetEntities On widget.Id Equals widgetCatalogWidget.WidgetID
                                    Order By widget.Name
                                    Where widgetCatalogWidget.CatalogID = category.Id
                                    Select widget).ToList()
            Next
        End Using

        Return widgetCategories
    End Function

    Public Function DoesDashboardNameExist(ByVal dashboardName As String, ByVal dashboardIdToIgnore As Integer) As Boolean
        Dim nameExists As Boolean
        Using db As New BrateNoDataContext(_connectionString)
            ' The Integer Id is widened to Long to match the key. An Id that matches no row means
            ' every dashboard's name is checked.
            nameExists = (From dashboards In db.DashboardEntities
                          Where dashboards.Name = dashboardName _
                            And dashboards.Id <> CLng(dashboardIdToIgnore)).Any()
        End Using

        Return nameExists
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseOperation)>
    Public Function UpdateDashboard(ByRef currentDashboard As DashboardEntity) As Long
        Using db As New BrateNoDataContext(_connectionString)
            ' Attach plus Modified marks every scalar property as changed, so all columns are
            ' written from the passed entity, not only the edited ones. The reference passed ByRef
            ' is not replaced.
            db.DashboardEntities.Attach(currentDashboard)
            db.Entry(currentDashboard).State = EntityState.Modified
            db.SaveChanges()
            Return currentDashboard.Id
        End Using
    End Function

    Public Function GetUserDashboardList(ByVal userId As Integer, ByVal canViewUserSharedDashboards As Boolean) As List(Of UserDashboard)
        Dim userDashboards As List(Of UserDashboard)
        Using db As New BrateNoDataContext(_connectionString)

            ' The base set is the user's own dashboards, global ones with no UserId, and any
            ' shared dashboard of any user.
            Dim dashboardEntities = (From dashboard In db.DashboardEntities _
                                      Where dashboard.UserId = userId Or dashboard.UserId Is Nothing Or dashboard.IsShared = True _
                                      Order By dashboard.Name _
                                      Select dashboard)

            ' Without the right to see other users' shared dashboards, shared rows are kept only
            ' when they are global or owned by this user. For user 5, a shared dashboard owned by
            ' user 7 is listed when the flag is True and dropped when it is False. Unshared rows
            ' pass, and the base query has already limited them to own or global.
            If canViewUserSharedDashboards = False Then
                dashboardEntities = (From result In dashboardEntities _
                                     Where Not result.IsShared _
                                        OrElse (result.IsShared AndAlso Not result.UserId.HasValue) _
                                        OrElse (result.IsShared AndAlso result.UserId.HasValue AndAlso result.UserId.Value = userId))

            End If

            userDashboards = (From result In dashboardEntities
                              Select New UserDashboard With
                                  {
                                      .Id = result.Id,
                                      .Name = result.Name,
                                      .UserId = result.UserId
                                  }).ToList()
        End Using

        Return userDashboards
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FindingProperTestData)>
    Public Function GetUserDashboardWidgets(ByVal userId As Integer, ByVal dashboardId As Integer) As List(Of UserDashboardLoader)
        Dim dashboardWidgets As List(Of UserDashboardLoader)
        Using db As New BrateNoDataContext(_connectionString)
            ' Rows belong to the user or have no UserId, so shared placements appear with the
            ' user's own. The inner join drops placements whose widget row is missing.
            Dim dashboardEntities As IQueryable(Of UserDashboardLoader) _
                    = (From userDashboards In db.UserDashboardWidgetEntities
                       Join widgets In db.WidgetEntities On userDashboards.WidgetId Equals widgets.Id
                       Where userDashboards.DashboardId = dashboardId _
                        And (userDashboards.UserId = userId Or userDashboards.UserId Is Nothing)
                       Order By userDashboards.DisplayStack, userDashboards.DisplayIndex
                       Select New UserDashboardLoader() With
                           {
                               .Id = userDashboards.Id,
                               .DashboardId = userDashboards.DashboardId,
                               .DisplayIndex = userDashboards.DisplayIndex,
                               .DisplayStack = userDashboards.DisplayStack,
                               .DocumentName = userDashboards.DocumentName,
                               .UserId = userDashboards.UserId,
                               .WidgetId = userDashboards.WidgetId,
                               .InternalKey = CType(widgets.InternalKey, Integer)
                           })

            dashboardWidgets = dashboardEntities.ToList()
        End Using

        Return dashboardWidgets
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoApplicationLogic)>
    Public Sub SaveUserDashboardWidgets(ByVal currentUserDashboardWidgets As List(Of UserDashboardWidgetEntity))
        ' An empty list throws here, because First needs at least one item. The first item's
        ' DashboardId picks the dashboard to clear, and every row on that dashboard is removed,
        ' for every user. That removal and the adds share one transaction, so a failure keeps
        ' the old rows.
        Dim dashboardId = currentUserDashboardWidgets.First.DashboardId
        Using db As New BrateNoDataContext(_connectionString)
            Using transaction = db.Database.BeginTransaction()
                _RemoveDashboardWidgets(db, dashboardId)

                For Each widget In currentUserDashboardWidgets
                    db.UserDashboardWidgetEntities.Add(widget)
                Next

                ' All the new rows are saved in one call, so a failure here adds none of them. The
                ' removal above is rolled back with them.
                db.SaveChanges()
                transaction.Commit()
            End Using
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotNeeded)>
    Public Sub RemoveUserDashboardWidgets(ByVal dashboardId As Long, ByVal userId? As Integer)
        Using db As New BrateNoDataContext(_connectionString)
            ' Only this user's rows on the dashboard are removed. Other users' rows and rows
            ' without a user stay, unlike RemoveDashboardWidgets.
            Dim widgets As List(Of UserDashboardWidgetEntity) = (From userDashboardWidgets In db.UserDashboardWidgetEntities
                                                                 Where userDashboardWidgets.DashboardId = dashboardId _
                                                                    And userDashboardWidgets.UserId = userId).ToList()

            db.UserDashboardWidgetEntities.RemoveRange(widgets)
            db.SaveChanges()
        End Using
    End Sub

    Public Function IsWidgetNameUsed(ByVal widgetName As String, ByVal dashboardId As Long) As Boolean
        Dim isNameUsed As Boolean
        Using db As New BrateNoDataContext(_connectionString)
            ' The name is checked against every row on the dashboard, whatever its user.
            isNameUsed = (From udwe In db.UserDashboardWidgetEntities
                          Where udwe.DashboardId = dashboardId _
                             And udwe.DocumentName = widgetName).Any()
        End Using

        Return isNameUsed
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotNeeded)>
    Public Sub RemoveDashboardWidgets(dashboardId As Long)
        Using db As New BrateNoDataContext(_connectionString)
            ' Runs in its own context with no explicit transaction, so the removal is committed at
            ' once.
            _RemoveDashboardWidgets(db, dashboardId)
        End Using
    End Sub

    ''' <summary>
    ''' Takes the caller's context so its SaveChanges runs inside any transaction the caller opened
    ''' on it. Every user's rows on the dashboard are deleted.
    ''' </summary>
    Private Sub _RemoveDashboardWidgets(db As BrateNoDataContext, dashboardId As Long)
        Dim widgets As List(Of UserDashboardWidgetEntity) = (From userDashboardWidgets In db.UserDashboardWidgetEntities
                                                             Where userDashboardWidgets.DashboardId = dashboardId).ToList()

        db.UserDashboardWidgetEntities.RemoveRange(widgets)
        db.SaveChanges()
    End Sub

    Public Function GetDashboardWidgets(ByVal dashboardId As Long) As List(Of UserDashboardLoader)
        ' The empty list is replaced by the query result, so it is never returned itself.
        Dim dashboardWidgets As List(Of UserDashboardLoader) = New List(Of UserDashboardLoader)
        Using db As New BrateNoDataContext(_connectionString)
            ' Same projection and order as GetUserDashboardWidgets, but with no user filter, so
            ' placements for all users are returned.
            Dim dashboardEntities As IQueryable(Of UserDashboardLoader) _
                    = (From userDashboards In db.UserDashboardWidgetEntities
                       Join widgets In db.WidgetEntities On userDashboards.WidgetId Equals widgets.Id
                       Where userDashboards.DashboardId = dashboardId
                       Order By userDashboards.DisplayStack, userDashboards.DisplayIndex
                       Select New UserDashboardLoader() With
                           {
                               .Id = userDashboards.Id,
                               .DashboardId = userDashboards.DashboardId,
                               .DisplayIndex = userDashboards.DisplayIndex,
                               .DisplayStack = userDashboards.DisplayStack,
                               .DocumentName = userDashboards.DocumentName,
                               .UserId = userDashboards.UserId,
                               .WidgetId = userDashboards.WidgetId,
                               .InternalKey = CType(widgets.InternalKey, Integer)
                           })

            dashboardWidgets = dashboardEntities.ToList()
        End Using

        Return dashboardWidgets
    End Function

    Public Function GetCatalogIDFromName(ByVal catalogName As String) As Integer
        Dim catalogId As Integer

        Using db As New BrateNoDataContext(_connectionString)
            ' Catalog Ids are Long in the model, and this method narrows them to Integer.
            Dim query As IQueryable(Of Long) = (From wce In db.WidgetCatalogEntities _
                                                  Where wce.Name = catalogName _
                                                  Select wce.Id)

            ' An unknown name gives the default Long 0, so the method returns 0. A duplicate name
            ' throws, and an Id outside the Integer range fails to convert.
            catalogId = CType(query.SingleOrDefault(), Integer)
        End Using

        Return catalogId
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FindingProperTestData)>
    Public Function GetDashboardById(ByVal dashboardId As Long) As DashboardEntity
        Dim currentDashboardEntity As DashboardEntity
        Using db As New BrateNoDataContext(_connectionString)
            ' FirstOrDefault returns Nothing for an unknown Id. The entity comes back loaded, with
            ' its context already disposed.
            Dim getDashboards As IQueryable(Of DashboardEntity) = (From dashboards In db.DashboardEntities
                                                                   Where dashboards.Id = dashboardId)
            currentDashboardEntity = getDashboards.FirstOrDefault()
        End Using

        Return currentDashboardEntity
    End Function

    Public Function GetWidgetIdFromInternalKey(ByVal internalId As Integer) As Integer
        Dim widgetId As Integer

        Using db As New BrateNoDataContext(_connectionString)
            Dim queryable As IQueryable(Of Long) = (From we In db.WidgetEntities
                                                    Where CInt(we.InternalKey) = internalId
                                                    Select we.Id)
            ' Returns 0 when no widget has the key, and throws when more than one does.
            widgetId = CType(queryable.SingleOrDefault(), Integer)
        End Using

        Return widgetId
    End Function

    Public Function GetWidgetIdFromName(ByVal widgetName As String) As Integer
        Dim widgetId As Integer

        Using db As New BrateNoDataContext(_connectionString)
            Dim queryable As IQueryable(Of Long) = (From we In db.WidgetEntities
                                                    Where we.Name = widgetName
                                                    Select we.Id)
            ' Returns 0 for an unknown name, and throws if the name is not unique.
            widgetId = CType(queryable.SingleOrDefault(), Integer)
        End Using

        Return widgetId
    End Function

#End Region
End Class
End Namespace
