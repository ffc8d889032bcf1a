' Stands in for DevExpress.XtraBars (the vendor's menus and tool bars): a BarManager turns its bars into a
' MenuStrip or ToolStrips in the top dock control, and each item raises ItemClick when clicked.
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum

    Public Enum BarMenuMerge
        Add
        Replace
        MergeItems
        Remove
    End Enum

    <Flags>
    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
        Width = 8
        KeyTip = 16
    End Enum

    Public Class BarShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As LinkPersistInfo)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As LinkPersistInfo
    End Class
    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>The place of an item on a bar or in a sub menu.</summary>
    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item
            Me.UserDefine = userDefine
            Me.PaintStyle = paintStyle
        End Sub
        ''' <summary>
        ''' keyTip and mostRecentlyUsed are taken but not kept here, unlike DevExpress, where the
        ''' link keeps its KeyTip and MostRecentlyUsed settings.
        ''' </summary>
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, keyTip As String, beginGroup As Boolean, visible As Boolean, mostRecentlyUsed As Boolean, width As Integer)
            Me.Item = item
            Me.UserDefine = userDefine
            Me.BeginGroup = beginGroup
            Me.Visible = visible
            Me.Width = width
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, keyTip As String, beginGroup As Boolean, visible As Boolean, mostRecentlyUsed As Boolean, width As Integer, glyph As Image, paintStyle As BarItemPaintStyle)
            Me.New(userDefine, item, keyTip, beginGroup, visible, mostRecentlyUsed, width)
            Me.Glyph = glyph
            Me.PaintStyle = paintStyle
        End Sub
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserDefine As BarLinkUserDefines
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public Property Glyph As Image
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    ''' <summary>Something a bar or menu shows; the strip items made for it follow its caption, state and visibility.</summary>
    Public MustInherit Class BarItem
        Inherits Component

        Private ReadOnly _stripItems As New List(Of ToolStripItem)
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Glyph As Image
        Public Property LargeGlyph As Image
        Public Property Hint As String
        Public Property ItemShortcut As BarShortcut
        Public Property MergeOrder As Integer
        Public Property MergeType As BarMenuMerge
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Tag As Object
        Public Property Manager As BarManager
        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                For Each s In _stripItems
                    s.Text = value
                Next
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each s In _stripItems
                    s.Enabled = value
                Next
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                For Each s In _stripItems
                    s.Visible = IsShown
                Next
            End Set
        End Property

        Friend ReadOnly Property StripItems As List(Of ToolStripItem)
            Get
                Return _stripItems
            End Get
        End Property

        ''' <summary>True when a menu strip item carries this item's shortcut.</summary>
        Friend Property HasMenuShortcut As Boolean

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>Raises ItemClick here and on the manager.</summary>
        Public Sub PerformClick()
            PerformClick(Nothing)
        End Sub

        Friend Sub PerformClick(link As LinkPersistInfo)
            If Not _enabled Then Return
            Dim e As New ItemClickEventArgs(Me, link)
            OnClicked()
            RaiseEvent ItemClick(Me, e)
            If Manager IsNot Nothing Then Manager.RaiseItemClick(e)
        End Sub

        Protected Overridable Sub OnClicked()
        End Sub

        ''' <summary>Makes the strip item that shows this item in a menu or on a tool bar.</summary>
        Friend Function CreateStripItem(link As LinkPersistInfo, inMenu As Boolean) As ToolStripItem
            Dim s = NewStripItem(inMenu)
            ' An editor shows its value, not its caption.
            If Not TypeOf s Is ToolStripControlHost Then s.Text = _caption
            s.Name = Name
            s.Enabled = _enabled
            s.Visible = IsShown AndAlso (link Is Nothing OrElse link.Visible)
            s.ToolTipText = Hint
            s.Image = If(If(link Is Nothing, Nothing, link.Glyph), Glyph)
            Dim style = If(link IsNot Nothing AndAlso (link.UserDefine And BarLinkUserDefines.PaintStyle) <> 0, link.PaintStyle, PaintStyle)
            If Not inMenu AndAlso Not TypeOf s Is ToolStripControlHost Then
                s.DisplayStyle = If(s.Image Is Nothing OrElse style = BarItemPaintStyle.Caption, ToolStripItemDisplayStyle.Text,
                                    If(style = BarItemPaintStyle.CaptionGlyph, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image))
            End If
            If link IsNot Nothing AndAlso link.Width > 0 Then
                s.AutoSize = False
                s.Width = link.Width
            End If
            If inMenu AndAlso ItemShortcut IsNot Nothing AndAlso TypeOf s Is ToolStripMenuItem Then
                Try
                    DirectCast(s, ToolStripMenuItem).ShortcutKeys = ItemShortcut.Key
                    HasMenuShortcut = True
                Catch ex As ComponentModel.InvalidEnumArgumentException
                End Try
            End If
            If TypeOf s Is ToolStripSplitButton Then
                AddHandler DirectCast(s, ToolStripSplitButton).ButtonClick, Sub(sender, e) PerformClick(link)
            ElseIf Not TypeOf Me Is BarSubItem Then
                AddHandler s.Click, Sub(sender, e) PerformClick(link)
            End If
            _stripItems.Add(s)
            Return s
        End Function

        Protected Overridable Function NewStripItem(inMenu As Boolean) As ToolStripItem
            If inMenu Then Return New ToolStripMenuItem()
            Return New ToolStripButton()
        End Function

        Friend Sub ForgetStripItems()
            _stripItems.Clear()
            HasMenuShortcut = False
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        Public Sub New()
        End Sub

        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager
            Me.Caption = caption
        End Sub

        Public Property ButtonStyle As BarButtonStyle
        Public Property DropDownControl As Object
        Private _down As Boolean

        ''' <summary>A check button's state; its menu items and buttons show it.</summary>
        Public Property Down As Boolean
            Get
                Return _down
            End Get
            Set(value As Boolean)
                _down = value
                For Each s In StripItems
                    If TypeOf s Is ToolStripButton Then DirectCast(s, ToolStripButton).Checked = value
                    If TypeOf s Is ToolStripMenuItem Then DirectCast(s, ToolStripMenuItem).Checked = value
                Next
            End Set
        End Property

        Protected Overrides Sub OnClicked()
            If ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown Then Down = Not Down
        End Sub

        Protected Overrides Function NewStripItem(inMenu As Boolean) As ToolStripItem
            Dim s = MyBase.NewStripItem(inMenu)
            If ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown Then
                If TypeOf s Is ToolStripButton Then DirectCast(s, ToolStripButton).CheckOnClick = True : DirectCast(s, ToolStripButton).Checked = Down
                If TypeOf s Is ToolStripMenuItem Then DirectCast(s, ToolStripMenuItem).CheckOnClick = True : DirectCast(s, ToolStripMenuItem).Checked = Down
            ElseIf ButtonStyle = BarButtonStyle.DropDown AndAlso TypeOf DropDownControl Is PopupMenu AndAlso Not inMenu Then
                Dim split As New ToolStripSplitButton()
                split.DropDown = DirectCast(DropDownControl, PopupMenu).CreateDropDown()
                Return split
            End If
            Return s
        End Function
    End Class

    ''' <summary>A sub menu: its links drop down under it.</summary>
    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property LinksPersistInfo As New LinksInfo

        ''' <summary>A link added once the bars are built shows at once.</summary>
        Public Sub AddItem(item As BarItem)
            ' AddItem returns nothing here, unlike DevExpress, which returns the new BarItemLink.
            LinksPersistInfo.Add(New LinkPersistInfo(item))
            If Manager IsNot Nothing Then Manager.RebuildBars()
        End Sub

        Protected Overrides Function NewStripItem(inMenu As Boolean) As ToolStripItem
            Dim s As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem(), ToolStripDropDownItem), New ToolStripDropDownButton())
            BarManager.AddLinks(s.DropDownItems, LinksPersistInfo, True)
            Return s
        End Function
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        ''' <summary>
        ''' TextAlignment is kept but never applied to the label here, unlike DevExpress, which
        ''' aligns the caption by it.
        ''' </summary>
        Public Property TextAlignment As StringAlignment
        Protected Overrides Function NewStripItem(inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel()
        End Function
    End Class

    ''' <summary>An editor on a bar holding EditValue: a text box, or a list of its combo box's items (not typed in where the text editor is hidden).</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private _editValue As Object
        Private _box As ToolStripControlHost
        Public Property Edit As RepositoryItem
        Public Property Width As Integer = 100
        Public Event EditValueChanged As EventHandler
        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = value
                If _box IsNot Nothing Then _box.Text = If(value, "").ToString()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>
        ''' Any editor other than a combo box, such as a spin, date or check editor, is shown as a
        ''' plain text box here, unlike DevExpress, which shows the editor its Edit describes.
        ''' </summary>
        Protected Overrides Function NewStripItem(inMenu As Boolean) As ToolStripItem
            Dim combo = TryCast(Edit, RepositoryItemComboBox)
            Dim list As ToolStripComboBox = Nothing
            If combo Is Nothing Then
                _box = New ToolStripTextBox With {.Width = Width}
            Else
                list = New ToolStripComboBox With {.Width = Width}
                If combo.TextEditStyle = XtraEditors.Controls.TextEditStyles.HideTextEditor Then list.DropDownStyle = ComboBoxStyle.DropDownList
                list.Items.AddRange(combo.Items.ToArray())
                ' Mono's fonts are wider than the designer's: on its bar the list widens as far as its longest item needs.
                AddHandler list.OwnerChanged, Sub(s, e)
                                                  If list.Owner Is Nothing Then Return
                                                  Dim longest = combo.Items.Select(Function(i) TextRenderer.MeasureText(i.ToString(), list.Owner.Font).Width).DefaultIfEmpty().Max()
                                                  list.Width = Math.Max(list.Width, longest + SystemInformation.VerticalScrollBarWidth + 8)
                                              End Sub
                _box = list
            End If
            _box.Text = If(_editValue, "").ToString()
            Dim changed As EventHandler = Sub(s, e)
                                              ' A value set in code, or a pick that raises both events, is already held: one change raises once.
                                              If Equals(_editValue, _box.Text) Then Return
                                              _editValue = _box.Text
                                              RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                                          End Sub
            AddHandler _box.TextChanged, changed
            ' Under Mono a pick from the list raises no TextChanged.
            If list IsNot Nothing Then AddHandler list.SelectedIndexChanged, changed
            Return _box
        End Function
    End Class

    ''' <summary>
    ''' Strings and ItemIndex are never shown here: the item gets the base button or menu item with
    ''' its caption, unlike DevExpress, which lists each string as a link of its own.
    ''' </summary>
    Public Class BarListItem
        Inherits BarItem
        Public ReadOnly Property Strings As New List(Of String)
        Public Property ItemIndex As Integer = -1
    End Class

    ''' <summary>
    ''' None of these options change the strips built here, unlike DevExpress, where they shape how
    ''' a bar is drawn and used.
    ''' </summary>
    Public Class BarOptions
        Public Property AllowRename As Boolean
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
    End Class

    Public Class Bar
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property OptionsBar As New BarOptions
        Public Property Visible As Boolean = True
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public Property Manager As BarManager
    End Class

    Public Class BarDockControl
        Inherits Panel
        Public Sub New()
            CausesValidation = False
        End Sub
    End Class

    Public Class BarProperties
        Public Property AllowLinkLighting As Boolean = True
        Public Property DefaultGlyphSize As Size = New Size(16, 16)
        Public Property DefaultLargeGlyphSize As Size = New Size(32, 32)
    End Class

    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property PropertiesBar As New BarProperties
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A context menu of bar items, shown by ShowPopup.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Name As String = ""
        Public Property Manager As BarManager
        Public ReadOnly Property LinksPersistInfo As New LinksInfo

        ''' <summary>
        ''' AddItem returns nothing and does not rebuild an open menu here, unlike DevExpress, which
        ''' returns the new BarItemLink.
        ''' </summary>
        Public Sub AddItem(item As BarItem)
            LinksPersistInfo.Add(New LinkPersistInfo(item))
        End Sub

        Friend Function CreateDropDown() As ContextMenuStrip
            Dim strip As New ContextMenuStrip()
            BarManager.AddLinks(strip.Items, LinksPersistInfo, True)
            Return strip
        End Function

        Public Sub ShowPopup(screenPoint As Point)
            CreateDropDown().Show(screenPoint)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Holds a form's bars and items and shows the bars as strips at the top of the form.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _strips As New List(Of ToolStrip)
        Private _form As Control

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public Property Controller As BarAndDockingController
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Property ShowFullMenus As Boolean
        Public Event ItemClick As ItemClickEventHandler

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                If value IsNot Nothing AndAlso _shortcutFilter Is Nothing Then
                    _shortcutFilter = New ShortcutFilter(Me)
                    Application.AddMessageFilter(_shortcutFilter)
                    AddHandler value.Disposed, Sub(s, e) Application.RemoveMessageFilter(_shortcutFilter)
                End If
            End Set
        End Property

        Friend Sub RaiseItemClick(e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        ''' <summary>Item shortcuts work from anywhere on the form.</summary>
        Private Function ProcessShortcut(keyData As Keys) As Boolean
            If _form Is Nothing OrElse Not _form.ContainsFocus Then Return False
            For Each item In Items
                If item.ItemShortcut IsNot Nothing AndAlso item.ItemShortcut.Key = keyData AndAlso Not item.HasMenuShortcut AndAlso item.Enabled AndAlso item.IsShown Then
                    item.PerformClick()
                    Return True
                End If
            Next
            Return False
        End Function

        Private _shortcutFilter As ShortcutFilter

        ''' <summary>Sees key presses before the focused control, for the shortcuts of items that no menu carries.</summary>
        Private Class ShortcutFilter
            Implements IMessageFilter
            Private ReadOnly _manager As BarManager
            Public Sub New(manager As BarManager)
                _manager = manager
            End Sub
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                Const WM_KEYDOWN = &H100, WM_SYSKEYDOWN = &H104
                If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
                Return _manager.ProcessShortcut(CType(m.WParam.ToInt64() And &HFFFF, Keys) Or Control.ModifierKeys)
            End Function
        End Class

        Friend Shared Sub AddLinks(target As ToolStripItemCollection, links As LinksInfo, inMenu As Boolean)
            For Each link In links
                If link.Item Is Nothing Then Continue For
                If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(link.Item.CreateStripItem(link, inMenu))
            Next
        End Sub

        ''' <summary>Builds the strips of the bars into the top dock control (or the form).</summary>
        Public Sub RebuildBars()
            For Each s In _strips
                If s.Parent IsNot Nothing Then s.Parent.Controls.Remove(s)
                s.Dispose()
            Next
            _strips.Clear()
            For Each item In Items
                item.Manager = Me
                item.ForgetStripItems()
            Next
            Dim host As Control = DockControls.FirstOrDefault(Function(d) d.Dock = DockStyle.Top)
            If host Is Nothing Then host = _form
            If host Is Nothing Then Return
            Dim height = 0
            ' Bars are ordered by DockRow alone and DockCol is never read, unlike DevExpress,
            ' which orders the bars of one row by DockCol.
            For Each bar In Bars.Where(Function(b) b.Visible AndAlso b.DockStyle <> BarDockStyle.None).OrderByDescending(Function(b) b.DockRow)
                bar.Manager = Me
                Dim strip As ToolStrip = If(bar Is MainMenu, New MenuStrip(), New ToolStrip())
                ' A bar docked Left, Right or Standalone goes to the top like a Top bar, unlike
                ' DevExpress, which docks it at its own side.
                strip.Dock = If(bar.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, DockStyle.Top)
                strip.GripStyle = ToolStripGripStyle.Hidden
                strip.Text = bar.Text
                AddLinks(strip.Items, bar.LinksPersistInfo, bar Is MainMenu)
                _strips.Add(strip)
                host.Controls.Add(strip)
                height += strip.PreferredSize.Height
            Next
            If TypeOf host Is BarDockControl Then host.Height = height
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RebuildBars()
        End Sub
    End Class
End Namespace
