Namespace AlbeTec.Keys.Security
''' <summary> Key values used in Dashboard Security </summary>
Public Module DashboardKeys

    ''' <summary>
    ''' CurrentDashboardConfigurationKey lacks the dash_ prefix used by the rest, so search for it
    ''' by its own text. ViewDefaultDashboard and EditCountyDashboard both name the default
    ''' dashboard but are separate permissions.
    ''' </summary>
    Public Const ConfigureContactInfoWidget As String = "dash_config_contactInfo" 'permission to configure Contact information dashboard widget
    Public Const ConfigureGeneralInfoWidget As String = "dash_config_general" 'permission to configure General information dashboard widget
    Public Const CurrentDashboardConfigurationKey As String = "current_dash_config" 'permission to view, add, edit or delete any dashboard configurations.
    Public Const EditCountyDashboard As String = "dash_edit_default_dashboard" 'permission to edit the County's default dashboard
    Public Const EditPublicDashboard As String = "dash_edit_public_dashboard" 'permission to edit Public dashboard.
    Public Const MaintainFindItWidgetShortcuts As String = "dash_config_findit_shortcuts" 'permission to add, edit or delete FindIt Widget shortcuts
    Public Const ViewDefaultDashboard As String = "dash_view_default_dashboard" 'permission to view the County's default dashboard
    Public Const ViewNewsFeedWidget As String = "dash_view_rss_feed" 'permission to view News Feed dashboard widget
    Public Const ViewSharedDashboards As String = "dash_view_shared" 'permission to view shared dashboard configurations
    Public Const AddDashboard As String = "dash_add_dashboard" 'permission to add dashboards

End Module
End Namespace
