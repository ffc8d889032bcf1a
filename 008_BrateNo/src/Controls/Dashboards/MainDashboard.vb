Imports System.Xml.Linq
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Controls.Core
Imports BrateNo.Controls.Widgets


Namespace BrateNo.Controls.Dashboards
    ''' <summary>
    ''' The dashboard of the start page: the widgets of one dashboard in the columns (stacks) of its
    ''' layout, read from and kept in the user's dashboard widgets. The dashboard's DashboardConfig
    ''' keeps its layout and each widget's saved settings (its XtraSerializableProperty properties)
    ''' by tile name.
    ''' </summary>
    Public Class MainDashboard
        Inherits UserControl

        Private ReadOnly _table As New TableLayoutPanel With {.Dock = DockStyle.Fill}
        Private ReadOnly _stacks As New List(Of FlowLayoutPanel)
        Private ReadOnly _widgets As New Dictionary(Of AWidget, UserDashboardWidgetEntity)
        Private _layout As WidgetLayouts = WidgetLayouts.DoubleFull
        Private _savedSettings As New Dictionary(Of String, XElement)
        Private ReadOnly _settingsSaved As Action(Of Integer) = Sub(payload) If Dashboard IsNot Nothing Then SaveLayout()

        ''' <summary>The dashboard shown; Nothing until one is loaded.</summary>
        Public ReadOnly Property Dashboard As DashboardEntity

        ''' <summary>The widgets shown, stack by stack, top to bottom.</summary>
        Public ReadOnly Property Widgets As List(Of AWidget)
            Get
                Return _stacks.SelectMany(Function(s) s.Controls.Cast(Of Control)().Select(Function(c) CType(c.Controls(0), AWidget))).ToList()
            End Get
        End Property

        ''' <summary>The columns of the dashboard; changing it moves the widgets into the new columns.</summary>
        Public Property DashboardLayout As WidgetLayouts
            Get
                Return _layout
            End Get
            Set(value As WidgetLayouts)
                Dim shown = Widgets
                _layout = value
                _BuildStacks()
                For Each widget In shown
                    Dim stack = Math.Min(Math.Max(_widgets(widget).DisplayStack, 1), _stacks.Count)
                    _stacks(stack - 1).Controls.Add(widget.Parent)
                Next
            End Set
        End Property

        Public Sub New()
            Me.Controls.Add(_table)
            _BuildStacks()
            BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of WidgetSerializablePropertiesSaved)().Subscribe(_settingsSaved)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of WidgetSerializablePropertiesSaved)().Unsubscribe(_settingsSaved)
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' Shows the dashboard in its layout (kept in DashboardConfig) with the user's widgets, or
        ''' the dashboard's shared ones where the user has none of their own.
        ''' </summary>
        Public Sub LoadDashboard(ByVal dashboard As DashboardEntity)
            _Dashboard = dashboard
            _Clear()
            Dim layout As WidgetLayouts
            Dim config As String = dashboard.DashboardConfig & ""
            _savedSettings.Clear()
            If config.StartsWith("<") Then
                Dim root = XElement.Parse(config)
                config = root.@Layout
                For Each widget In root.Elements("Widget")
                    _savedSettings(widget.@Document) = widget
                Next
            End If
            _layout = If([Enum].TryParse(config, layout), layout, WidgetLayouts.DoubleFull)
            _BuildStacks()
            Dim service As New Services.DashboardService(SqlConnectionString)
            For Each loader In service.GetUserDashboardWidgets(CurrentUser.UserID, CInt(dashboard.Id))
                AddWidget(loader.InternalKey, loader.GetEntity(), False)
            Next
            For Each widget In Widgets
                widget.HandleLayoutLoaded()
                widget.PostLoadLayoutProcessing(True)
            Next
        End Sub

        ''' <summary>
        ''' Places the widget the internal key names in the stack and at the index the entry gives
        ''' (an index of -1 puts it last). A widget added new opens in its configuration view when it
        ''' asks to, and the dashboard's widgets are saved.
        ''' </summary>
        Public Sub AddWidget(ByVal internalKey As Integer, ByVal userWidget As UserDashboardWidgetEntity, ByVal isNew As Boolean)
            Dim widget As AWidget = _CreateWidget(CType(internalKey, WidgetControls), isNew)
            If Not isNew AndAlso _savedSettings.ContainsKey(userWidget.DocumentName & "") Then
                For Each setting In _savedSettings(userWidget.DocumentName).Elements("Property")
                    Dim prop = widget.GetType().GetProperty(setting.@Name)
                    If prop IsNot Nothing AndAlso prop.CanWrite Then prop.SetValue(widget, Convert.ChangeType(setting.Value, prop.PropertyType))
                Next
            End If
            If String.IsNullOrEmpty(userWidget.DocumentName) Then
                Dim n As Integer = _widgets.Count + 1
                While _widgets.Values.Any(Function(w) w.DocumentName = "Document" & n)
                    n += 1
                End While
                userWidget.DocumentName = "Document" & n
            End If
            _widgets(widget) = userWidget

            Dim tile As New GroupBox With {.Text = widget.Caption, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Name = userWidget.DocumentName}
            ' The tile's menu: the widget's configuration view (for users with its right) and removal.
            Dim configure As New ToolStripMenuItem("Configure...", Nothing, Sub() widget.ShowConfiguration())
            tile.ContextMenuStrip = New ContextMenuStrip
            tile.ContextMenuStrip.Items.AddRange(New ToolStripItem() {configure, New ToolStripMenuItem("Remove", Nothing, Sub() RemoveWidget(widget))})
            AddHandler tile.ContextMenuStrip.Opening, Sub() configure.Enabled = widget.IsConfigurable
            widget.Location = New Point(3, 16)
            tile.Controls.Add(widget)
            widget.WidgetDocument = New DevExpress.XtraBars.Docking2010.Views.Widget.Document With {.Caption = widget.Caption, .ControlName = userWidget.DocumentName, .Control = widget}
            widget.SetAllowResizeDocument()

            Dim stack = _stacks(Math.Min(Math.Max(userWidget.DisplayStack, 1), _stacks.Count) - 1)
            stack.Controls.Add(tile)
            If userWidget.DisplayIndex >= 0 AndAlso userWidget.DisplayIndex < stack.Controls.Count Then stack.Controls.SetChildIndex(tile, userWidget.DisplayIndex)
            _FitWidths()

            If isNew AndAlso widget.ShowConfigOnAddNew Then
                widget.ShowConfiguration()
            Else
                widget.ShowUserView()
            End If
            If isNew AndAlso Dashboard IsNot Nothing Then SaveWidgets()
        End Sub

        ''' <summary>Takes the widget off the dashboard and saves the ones left.</summary>
        Public Sub RemoveWidget(ByVal widget As AWidget)
            If Not _widgets.ContainsKey(widget) Then Return
            Dim tile = widget.Parent
            tile.Parent.Controls.Remove(tile)
            _widgets.Remove(widget)
            tile.Dispose()
            If Dashboard IsNot Nothing Then SaveWidgets()
        End Sub

        ''' <summary>Keeps the user's widgets of the dashboard as they stand: stack, place and tile name of each.</summary>
        Public Sub SaveWidgets()
            Dim entries As New List(Of UserDashboardWidgetEntity)
            For s = 0 To _stacks.Count - 1
                For i = 0 To _stacks(s).Controls.Count - 1
                    Dim entry = _widgets(CType(_stacks(s).Controls(i).Controls(0), AWidget))
                    entry.Id = 0
                    entry.DashboardId = Dashboard.Id
                    entry.UserId = CurrentUser.UserID
                    entry.DisplayStack = s + 1
                    entry.DisplayIndex = i
                    entries.Add(entry)
                Next
            Next
            Dim service As New Services.DashboardService(SqlConnectionString)
            service.SaveUserDashboardWidgets(entries, Dashboard.Id, CurrentUser.UserID)
            SaveLayout()
        End Sub

        ''' <summary>Keeps the layout and the widgets' settings in the dashboard's DashboardConfig.</summary>
        Public Sub SaveLayout()
            Dim root As New XElement("Dashboard", New XAttribute("Layout", _layout.ToString()))
            For Each pair In _widgets
                Dim widget As New XElement("Widget", New XAttribute("Document", pair.Value.DocumentName))
                For Each prop In pair.Key.GetType().GetProperties()
                    If prop.CanRead AndAlso prop.GetCustomAttributes(GetType(DevExpress.Utils.Serializing.XtraSerializablePropertyAttribute), True).Any() Then
                        widget.Add(New XElement("Property", New XAttribute("Name", prop.Name), Convert.ToString(prop.GetValue(pair.Key))))
                    End If
                Next
                root.Add(widget)
            Next
            Dashboard.DashboardConfig = root.ToString(SaveOptions.DisableFormatting)
            Dim service As New Services.DashboardService(SqlConnectionString)
            service.SaveDashboard(Dashboard)
        End Sub

        Private Function _CreateWidget(ByVal key As WidgetControls, ByVal isNew As Boolean) As AWidget
            Select Case key
                Case WidgetControls.ContactInformation : Return New ContactInformationWidget(True)
                Case WidgetControls.DocumentsRecorded : Return New DocumentsRecordedWidget(isNew)
                Case WidgetControls.Weather : Return New WeatherWidget(isNew)
                Case Else
                    Return New WidgetNotFoundWidget(True) With {.Caption = "Widget Not Found", .ControlType = key}
            End Select
        End Function

        Private Sub _Clear()
            For Each stack In _stacks
                For Each tile In stack.Controls.Cast(Of Control)().ToList()
                    tile.Dispose()
                Next
            Next
            _widgets.Clear()
        End Sub

        ''' <summary>One stack a column, the widths the layout gives each.</summary>
        Private Sub _BuildStacks()
            Dim widths As Single()
            Select Case _layout
                Case WidgetLayouts.SingleFull : widths = {100}
                Case WidgetLayouts.WideLeft : widths = {67, 33}
                Case WidgetLayouts.WideRight : widths = {33, 67}
                Case WidgetLayouts.ThreeColumn : widths = {33.3F, 33.3F, 33.4F}
                Case Else : widths = {50, 50}
            End Select
            _table.SuspendLayout()
            _table.Controls.Clear()
            _table.ColumnStyles.Clear()
            _table.ColumnCount = widths.Length
            _table.RowCount = 1
            _stacks.Clear()
            For i = 0 To widths.Length - 1
                _table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, widths(i)))
                Dim stack As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
                AddHandler stack.SizeChanged, Sub() _FitWidths()
                _stacks.Add(stack)
                _table.Controls.Add(stack, i, 0)
            Next
            _table.ResumeLayout()
        End Sub

        ''' <summary>Each widget takes the width of its stack.</summary>
        Private Sub _FitWidths()
            For Each stack In _stacks
                For Each tile As Control In stack.Controls
                    tile.Controls(0).Width = Math.Max(stack.ClientSize.Width - 16, 100)
                Next
            Next
        End Sub

    End Class
End Namespace
