Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Controls.Dashboards
Imports BrateNo.Forms.Dashboards

Namespace BrateNo
    ''' <summary>
    ''' The start page's navigation (GetNavBar) and its Dashboards page: the user's dashboards, the
    ''' one chosen shown by MainDashboard, and the commands that add a dashboard or a widget, change
    ''' the layout or edit the dashboard.
    ''' </summary>
    Partial Public Class frmStartPage

        ''' <summary>The start page's panes; SelectedPane is the page shown.</summary>
        Public Class NavigationBar
            ''' <summary>
            ''' The tab control is held by reference, so SelectedPane reports whichever tab is
            ''' selected when it is read, not the tab selected when the bar was made.
            ''' </summary>
            Private ReadOnly _tabs As TabControl
            Public Sub New(ByVal tabs As TabControl)
                _tabs = tabs
            End Sub
            Public ReadOnly Property SelectedPane As TabPage
                Get
                    Return _tabs.SelectedTab
                End Get
            End Property
        End Class

        Friend ReadOnly DashboardsPage As New TabPage With {.Name = "DashboardsPage", .Text = "Dashboards", .Tag = "dashboards"}
        Friend ReadOnly Dashboard As New MainDashboard With {.Dock = DockStyle.Fill}
        Friend ReadOnly DashboardsToolStrip As New ToolStrip
        Friend WithEvents DashboardComboBox As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .AutoSize = False, .Width = 200}
        Friend WithEvents AddWidgetButton As New ToolStripButton("Add Widget")
        Friend WithEvents DashboardLayoutButton As New ToolStripButton("Layout")
        Friend WithEvents EditDashboardButton As New ToolStripButton("Edit Dashboard")
        ''' <summary>
        ''' True only while LoadDashboards refills and selects in the combo box, so that
        ''' DashboardComboBox_SelectedIndexChanged ignores the changes the reload makes itself.
        ''' </summary>
        Private _loadingDashboards As Boolean

        ''' <summary>
        ''' Each call wraps NavigationTabs in a new NavigationBar; nothing is cached.
        ''' </summary>
        Public Function GetNavBar() As NavigationBar
            Return New NavigationBar(NavigationTabs)
        End Function

        Private Sub frmStartPage_AddDashboards(sender As Object, e As EventArgs) Handles MyBase.Load
            DashboardsToolStrip.Items.AddRange(New ToolStripItem() {New ToolStripLabel("Dashboard:"), DashboardComboBox, AddWidgetButton, DashboardLayoutButton, EditDashboardButton})
            ' The fill-docked dashboard is added before the tool strip because docking lays out
            ' the later-added control first, so the strip takes the top edge and the dashboard
            ' fills what remains.
            DashboardsPage.Controls.Add(Dashboard)
            DashboardsPage.Controls.Add(DashboardsToolStrip)
            NavigationTabs.TabPages.Add(DashboardsPage)
            ' No dashboard id equals -1 while also being above 0, so the first real dashboard is
            ' shown.
            LoadDashboards(-1)
        End Sub

        ''' <summary>Lists the user's dashboards and shows the one with this id (else the first).</summary>
        Public Sub LoadDashboards(ByVal selectId As Long)
            Dim service As New Services.DashboardService(SqlConnectionString)
            _loadingDashboards = True
            Dim dashboards = service.GetUserDashboardList(CurrentUser.UserID, Nothing, Nothing)
            DashboardComboBox.ComboBox.DisplayMember = "Name"
            DashboardComboBox.Items.Clear()
            DashboardComboBox.Items.AddRange(dashboards.ToArray())
            ' Entries with Id 0 or below, such as the -1 "Add New..." item, are never chosen. For
            ' example, with ids {-1, 4, 9}, selectId 9 gives 9, while 7 or -1 gives 4. With only
            ' {-1}, nothing is chosen.
            Dim chosen = If(dashboards.FirstOrDefault(Function(d) d.Id > 0 AndAlso d.Id = selectId), dashboards.FirstOrDefault(Function(d) d.Id > 0))
            ' With no dashboard to show nothing is selected, so choosing "Add New..." is a change.
            If chosen Is Nothing Then
                DashboardComboBox.SelectedIndex = -1
            Else
                DashboardComboBox.SelectedItem = chosen
            End If
            _loadingDashboards = False
            ' When nothing is chosen, MainDashboard keeps whatever it already held, and the
            ' buttons follow that.
            If chosen IsNot Nothing Then _ShowDashboard(chosen.Id)
            _SetDashboardButtons()
        End Sub

        Private Sub DashboardComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DashboardComboBox.SelectedIndexChanged
            If _loadingDashboards Then Return
            Dim chosen = TryCast(DashboardComboBox.SelectedItem, UserDashboard)
            If chosen Is Nothing Then Return
            ' The -1 entry is the "Add New..." item.
            If chosen.Id = -1 Then
                _AddDashboard()
            Else
                _ShowDashboard(chosen.Id)
            End If
        End Sub

        ''' <summary>"Add New...": the new dashboard is saved with the layout chosen, then shown.</summary>
        Private Sub _AddDashboard()
            Using dialog As New NewDashboardForm
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    Dim created As DashboardEntity = dialog.CreatedDashboard
                    ' The layout is kept as its string form in DashboardConfig.
                    created.DashboardConfig = dialog.SelectedLayout.ToString()
                    Dim service As New Services.DashboardService(SqlConnectionString)
                    ' An empty result from SaveDashboard counts as saved. Any item returned leaves
                    ' the new dashboard unshown and falls through to the reload below.
                    If Not service.SaveDashboard(created).Any() Then
                        LoadDashboards(created.Id)
                        Return
                    End If
                End If
            End Using
            ' A cancelled or failed add reloads with the dashboard already shown, which moves the
            ' combo box off "Add New..." so that picking it again raises a change.
            LoadDashboards(If(Dashboard.Dashboard Is Nothing, -1, Dashboard.Dashboard.Id))
        End Sub

        Private Sub _ShowDashboard(ByVal dashboardId As Long)
            Dim service As New Services.DashboardService(SqlConnectionString)
            Dim entity = service.GetDashboardById(dashboardId)
            ' An id the service does not find leaves the previous dashboard on screen.
            If entity IsNot Nothing Then Dashboard.LoadDashboard(entity)
            _SetDashboardButtons()
        End Sub

        Private Sub _SetDashboardButtons()
            ' All three commands act on the shown dashboard, so they are enabled only while
            ' MainDashboard holds one.
            Dim shown = Dashboard.Dashboard IsNot Nothing
            AddWidgetButton.Enabled = shown
            DashboardLayoutButton.Enabled = shown
            EditDashboardButton.Enabled = shown
        End Sub

        Private Sub AddWidgetButton_Click(sender As Object, e As EventArgs) Handles AddWidgetButton.Click
            ' The selector is given the MainDashboard itself.
            Using selector As New WidgetSelector(Dashboard)
                selector.ShowDialog(Me)
            End Using
        End Sub

        ''' <summary>The layout chosen is kept with the dashboard and its widgets move into the new stacks.</summary>
        Private Sub DashboardLayoutButton_Click(sender As Object, e As EventArgs) Handles DashboardLayoutButton.Click
            Using dialog As New LayoutSelectionForm(Dashboard.DashboardLayout)
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    ' The layout is assigned before SaveWidgets so that the saved widgets follow
                    ' the new layout. A cancelled dialog changes nothing.
                    Dashboard.DashboardLayout = dialog.SelectedLayout
                    Dashboard.SaveWidgets()
                End If
            End Using
        End Sub

        ''' <summary>Renames, shares or deletes the dashboard shown.</summary>
        Private Sub EditDashboardButton_Click(sender As Object, e As EventArgs) Handles EditDashboardButton.Click
            Using dialog As New MaintainDashboardForm(Dashboard.Dashboard)
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    ' A CurrentDashboard of Nothing becomes -1, so the first remaining dashboard
                    ' is shown.
                    LoadDashboards(If(dialog.CurrentDashboard Is Nothing, -1, dialog.CurrentDashboard.Id))
                End If
            End Using
        End Sub

    End Class
End Namespace
