' Stand-in for the PureComponents ActionSet navigator (PureComponents.ActionSet.*): a vertical list of page items;
' clicking an item, or setting SelectedItem, selects it and raises ItemSelected with that item.

Namespace PureComponents.ActionSet.Common
    Public Class NavigatorsFlag
        Public Property Color As Color
        Public Property Text As String
    End Class
End Namespace

Namespace PureComponents.ActionSet.Controls
    Public Class ActionScreenTip
        Public Property Caption As String
        Public Property Text As String
    End Class
End Namespace

Namespace PureComponents.ActionSet.Navigators.Items

    Public Class NavigatorItem
        Inherits Component

        Public Property Text As String
        Public Property Tag As Object
        Public Property Image As Image
        Public Property Flag As Common.NavigatorsFlag
        Public Property ScreenTip As Controls.ActionScreenTip
        Private _visible As Boolean = True
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Owner IsNot Nothing Then Owner.LayoutItems()
            End Set
        End Property
        Friend Property Owner As SimpleNavigator
    End Class

    Public Class NavigatorGroupSubitem
        Inherits NavigatorItem

        Public Property Expanded As Boolean
        Public Property ShowPlusMinus As Boolean
    End Class

    Public Class NavigatorMenuItem
        Inherits NavigatorItem
    End Class

End Namespace

Namespace PureComponents.ActionSet.Navigators

    Public Enum NavigatorItemSize
        Small = 20
        Medium = 26
        Large = 32
    End Enum

    Public Class GroupEventArgs
        Inherits EventArgs
        Public Sub New(item As Items.NavigatorItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As Items.NavigatorItem
    End Class

    Public Class NavigatorItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Items.NavigatorItem)

        Private ReadOnly _owner As SimpleNavigator
        Friend Sub New(owner As SimpleNavigator)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Items.NavigatorItem)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.LayoutItems()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.LayoutItems()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.LayoutItems()
        End Sub
    End Class

    Public Class SimpleNavigator
        Inherits Panel
        Implements ISupportInitialize

        Private _selected As Items.NavigatorItem
        Private _itemSize As NavigatorItemSize = NavigatorItemSize.Medium

        Public Sub New()
            Items = New NavigatorItemCollection(Me)
            AutoScroll = True
            BorderStyle = BorderStyle.FixedSingle
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Items As NavigatorItemCollection
        Public Property AllowAnimations As Boolean
        Public Property Maximalized As Boolean
        Public Property NavigatorMinimalizable As Boolean
        Public Property ShowImages As Boolean
        Public Property ShowPlusMinus As Boolean

        Public Property ItemSize As NavigatorItemSize
            Get
                Return _itemSize
            End Get
            Set(value As NavigatorItemSize)
                _itemSize = value
                LayoutItems()
            End Set
        End Property

        Public Event ItemSelected As EventHandler(Of GroupEventArgs)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property SelectedItem As Items.NavigatorItem
            Get
                Return _selected
            End Get
            Set(value As Items.NavigatorItem)
                _selected = value
                For Each b In Controls.OfType(Of Button)()
                    b.BackColor = If(b.Tag Is value, SystemColors.Highlight, SystemColors.Window)
                    b.ForeColor = If(b.Tag Is value, SystemColors.HighlightText, SystemColors.WindowText)
                Next
                If value IsNot Nothing Then RaiseEvent ItemSelected(Me, New GroupEventArgs(value))
            End Set
        End Property

        ''' <summary>One flat button a visible item, top to bottom.</summary>
        Friend Sub LayoutItems()
            SuspendLayout()
            For Each c In Controls.OfType(Of Button)().ToList()
                Controls.Remove(c)
                c.Dispose()
            Next
            Dim y = 0
            For Each item In Items.Where(Function(i) i.Visible)
                Dim b As New Button With {.Text = item.Text, .Tag = item, .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft,
                    .Location = New Point(0, y), .Width = ClientSize.Width, .Height = CInt(_itemSize), .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top,
                    .Image = If(ShowImages, item.Image, Nothing), .ImageAlign = ContentAlignment.MiddleLeft, .TextImageRelation = TextImageRelation.ImageBeforeText,
                    .BackColor = If(item Is _selected, SystemColors.Highlight, SystemColors.Window), .ForeColor = If(item Is _selected, SystemColors.HighlightText, SystemColors.WindowText)}
                b.FlatAppearance.BorderSize = 0
                If item.ScreenTip IsNot Nothing AndAlso Not String.IsNullOrEmpty(item.ScreenTip.Text) Then b.AccessibleDescription = item.ScreenTip.Text
                AddHandler b.Click, Sub(sender, e) SelectedItem = DirectCast(DirectCast(sender, Button).Tag, Items.NavigatorItem)
                Controls.Add(b)
                y += b.Height
            Next
            ResumeLayout()
        End Sub
    End Class

End Namespace
