' Stand-in for the VB PowerPacks DataRepeater (Microsoft.VisualBasic.PowerPacks), which is not to be had: a
' scrolling list with one item a row of the data source. Each item is a copy of ItemTemplate whose controls are
' copies of the template's controls, bound to that row the way the template's controls are bound, and handled by
' the handlers the program joined to the template's controls; DrawItem is raised as an item is shown and again
' on Refresh, a changed row shows its values again, the item clicked becomes the current one (the data source's
' position follows), and Delete on an item raises DeletingItems and then takes the row out unless cancelled.

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class DataRepeaterItem
        Inherits Panel

        Public Property ItemIndex As Integer = -1
    End Class

    Public Class DataRepeaterItemEventArgs
        Inherits EventArgs
        Public Sub New(item As DataRepeaterItem)
            DataRepeaterItem = item
        End Sub
        Public ReadOnly Property DataRepeaterItem As DataRepeaterItem
    End Class

    Public Class DataRepeaterAddRemoveItemsCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(index As Integer, count As Integer)
            ItemIndex = index
            ItemCount = count
        End Sub
        Public ReadOnly Property ItemIndex As Integer
        Public ReadOnly Property ItemCount As Integer
    End Class

    Public Class DataRepeater
        Inherits Panel
        Implements ISupportInitialize

        Private _dataSource As Object
        Private _manager As CurrencyManager
        Private ReadOnly _items As New List(Of DataRepeaterItem)
        Private _currentIndex As Integer = -1
        Private _initializing As Boolean

        Public Sub New()
            AutoScroll = True
            ItemTemplate = New DataRepeaterItem With {.Size = New Size(200, 100)}
        End Sub

        Public ReadOnly Property ItemTemplate As DataRepeaterItem

        Public Event DrawItem As EventHandler(Of DataRepeaterItemEventArgs)
        Public Event DeletingItems As EventHandler(Of DataRepeaterAddRemoveItemsCancelEventArgs)
        Public Event CurrentItemIndexChanged As EventHandler

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If _manager IsNot Nothing Then RemoveHandler _manager.ListChanged, AddressOf OnListChanged
                _dataSource = value
                _manager = Nothing
                ' Before the repeater is on a form there is no binding context yet; it binds when it gets one.
                If value IsNot Nothing AndAlso BindingContext IsNot Nothing Then
                    _manager = DirectCast(BindingContext(value), CurrencyManager)
                    AddHandler _manager.ListChanged, AddressOf OnListChanged
                End If
                BuildItems()
            End Set
        End Property

        Public ReadOnly Property ItemCount As Integer
            Get
                Return If(_manager Is Nothing, 0, _manager.Count)
            End Get
        End Property

        Public Property CurrentItemIndex As Integer
            Get
                Return _currentIndex
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= _items.Count Then Return
                _currentIndex = value
                If _manager IsNot Nothing AndAlso _manager.Position <> value Then _manager.Position = value
                ScrollControlIntoView(_items(value))
                RaiseEvent CurrentItemIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property CurrentItem As DataRepeaterItem
            Get
                Return If(_currentIndex >= 0 AndAlso _currentIndex < _items.Count, _items(_currentIndex), Nothing)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            BuildItems()
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            If _dataSource IsNot Nothing Then DataSource = _dataSource
        End Sub

        ''' <summary>Rows added, taken out or reset rebuild the items; a changed row's item reads its values again (but in the box being typed in).</summary>
        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType <> ListChangedType.ItemChanged Then
                BuildItems()
            ElseIf Not _reading AndAlso e.NewIndex >= 0 AndAlso e.NewIndex < _items.Count Then
                ' A box shown again writes its value back (Mono pulls a binding as its control changes): that change is not read again.
                _reading = True
                ReadValues(_items(e.NewIndex))
                _reading = False
            End If
        End Sub

        Private _reading As Boolean

        Private Shared Sub ReadValues(parent As Control)
            For Each c As Control In parent.Controls
                If Not c.Focused Then
                    For Each b As Binding In c.DataBindings
                        b.ReadValue()
                    Next
                End If
                ReadValues(c)
            Next
        End Sub

        ''' <summary>Redraws the items: DrawItem is raised for each again.</summary>
        Public Overrides Sub Refresh()
            MyBase.Refresh()
            DrawItems()
        End Sub

        Private Sub DrawItems()
            For Each item In _items
                RaiseEvent DrawItem(Me, New DataRepeaterItemEventArgs(item))
            Next
        End Sub

        Private Sub BuildItems()
            If _initializing OrElse IsDisposed Then Return
            SuspendLayout()
            For Each old In _items
                Controls.Remove(old)
                old.Dispose()
            Next
            _items.Clear()
            Dim count = ItemCount
            For i = 0 To count - 1
                Dim item = NewItem(i, _manager.List(i))
                item.Location = New Point(AutoScrollPosition.X, AutoScrollPosition.Y + i * ItemTemplate.Height)
                _items.Add(item)
                Controls.Add(item)
            Next
            _currentIndex = If(count = 0, -1, Math.Max(0, Math.Min(If(_manager Is Nothing, 0, _manager.Position), count - 1)))
            ' Items are drawn once all are there, so CurrentItem can be read while one is drawn.
            DrawItems()
            ResumeLayout()
        End Sub

        Private Function NewItem(index As Integer, row As Object) As DataRepeaterItem
            Dim item As New DataRepeaterItem With {.ItemIndex = index, .Size = New Size(Math.Max(ItemTemplate.Width, ClientSize.Width - SystemInformation.VerticalScrollBarWidth), ItemTemplate.Height),
                .BackColor = ItemTemplate.BackColor, .Enabled = ItemTemplate.Enabled, .BorderStyle = BorderStyle.FixedSingle}
            For Each c As Control In ItemTemplate.Controls
                item.Controls.Add(CopyOf(c, row))
            Next
            ' Mono binds a control's bindings when its binding context is set, not when it is put on a parent that has one.
            item.BindingContext = BindingContext
            AddHandler item.Enter, Sub() If _currentIndex <> item.ItemIndex Then CurrentItemIndex = item.ItemIndex
            HandOnKeys(item)
            AddHandler item.Click, Sub() CurrentItemIndex = item.ItemIndex
            Return item
        End Function

        ''' <summary>Delete pressed in an item's controls takes the row out, as on the repeater (their other keys reach the template's handlers).</summary>
        Private Sub HandOnKeys(parent As Control)
            For Each c As Control In parent.Controls
                AddHandler c.KeyDown, Sub(sender, e) DeleteOn(e)
                HandOnKeys(c)
            Next
        End Sub

        ''' <summary>A control like the template's, with the template's bindings pointed at this row.</summary>
        Private Shared Function CopyOf(template As Control, row As Object) As Control
            Dim copy = DirectCast(Activator.CreateInstance(template.GetType()), Control)
            For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(template)
                If p.IsReadOnly OrElse Not (p.IsBrowsable OrElse p.Name = "Name") OrElse p.Name = "Parent" OrElse p.Name = "DataBindings" Then Continue For
                Try
                    If p.ShouldSerializeValue(template) OrElse p.Name = "Name" Then p.SetValue(copy, p.GetValue(template))
                Catch ex As Exception
                End Try
            Next
            copy.Visible = template.Visible
            copy.Enabled = template.Enabled
            If TypeOf template Is ComboBox Then
                For Each entry In DirectCast(template, ComboBox).Items
                    DirectCast(copy, ComboBox).Items.Add(entry)
                Next
            End If
            HandOnHandlers(template, copy)
            For Each b As Binding In template.DataBindings
                ' FormattingEnabled is set again: Mono's Binding drops the constructor's.
                copy.DataBindings.Add(New Binding(b.PropertyName, row, b.BindingMemberInfo.BindingField, b.FormattingEnabled, b.DataSourceUpdateMode) With {.FormattingEnabled = b.FormattingEnabled, .NullValue = b.NullValue, .FormatString = b.FormatString})
            Next
            For Each child As Control In template.Controls
                copy.Controls.Add(CopyOf(child, row))
            Next
            Return copy
        End Function

        ''' <summary>The handlers of the program's forms and controls joined to the template's events are joined to the copy's.</summary>
        Private Shared Sub HandOnHandlers(template As Control, copy As Control)
            Dim events = GetType(Component).GetProperty("Events", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
            Dim from = DirectCast(events.GetValue(template), EventHandlerList), [to] = DirectCast(events.GetValue(copy), EventHandlerList)
            Dim type = template.GetType()
            While type IsNot Nothing
                ' The events' keys are the static objects the control classes keep them under.
                For Each key In type.GetFields(System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.DeclaredOnly).Where(Function(f) f.FieldType Is GetType(Object)).Select(Function(f) f.GetValue(Nothing))
                    If from(key) Is Nothing Then Continue For
                    For Each handler In from(key).GetInvocationList().Where(Function(d) TypeOf d.Target Is ContainerControl AndAlso d.Target IsNot template)
                        [to].AddHandler(key, handler)
                    Next
                Next
                type = type.BaseType
            End While
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            DeleteOn(e)
        End Sub

        Private Sub DeleteOn(e As KeyEventArgs)
            If e.KeyCode = Keys.Delete AndAlso Not e.Handled AndAlso _currentIndex >= 0 AndAlso _manager IsNot Nothing Then
                Dim args As New DataRepeaterAddRemoveItemsCancelEventArgs(_currentIndex, 1)
                RaiseEvent DeletingItems(Me, args)
                If Not args.Cancel Then _manager.RemoveAt(_currentIndex)
            End If
        End Sub

        ''' <summary>The items take the new width before Resize is raised (the framework lays a control out before it), so its handlers place their controls in the wider items.</summary>
        Protected Overrides Sub OnResize(eventargs As EventArgs)
            For Each item In _items
                item.Width = Math.Max(ItemTemplate.Width, ClientSize.Width - SystemInformation.VerticalScrollBarWidth)
            Next
            MyBase.OnResize(eventargs)
        End Sub
    End Class

End Namespace
