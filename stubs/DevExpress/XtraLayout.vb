' Stands in for DevExpress.XtraLayout (the vendor's layout control): the items' controls are placed where
' the designer put them, scaled to the control's size, with hidden items giving their rows up.
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    Public Structure Padding
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Structure
End Namespace

Namespace DevExpress.XtraLayout.Converter
    Public Class LayoutConverter
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private _visibility As LayoutVisibility

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        Public Property TextLocation As Locations
        Public Property Padding As New Utils.Padding(5, 5, 5, 5)
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property AllowHotTrack As Boolean = True
        Public Property Owner As LayoutControl

        Public Property Visibility As LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(value As LayoutVisibility)
                _visibility = value
                If Owner IsNot Nothing Then Owner.PerformItemsLayout()
            End Set
        End Property

        Public ReadOnly Property IsShown As Boolean
            Get
                Return _visibility = LayoutVisibility.Always OrElse _visibility = LayoutVisibility.OnlyInRuntime
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Public Property Control As Control
        Friend Property Label As Label
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Public Sub New()
            TextVisible = True
        End Sub
        Public ReadOnly Property Items As New List(Of BaseLayoutItem)
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean

        ''' <summary>The items of this group and its sub groups.</summary>
        Friend Iterator Function AllItems() As IEnumerable(Of BaseLayoutItem)
            For Each i In Items
                Yield i
                If TypeOf i Is LayoutControlGroup Then
                    For Each j In DirectCast(i, LayoutControlGroup).AllItems()
                        Yield j
                    Next
                End If
            Next
        End Function
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle?
    End Class

    Public Class LayoutOptionsView
        Public Property UseDefaultDragAndDropRendering As Boolean = True
    End Class

    ''' <summary>Places each item's control (and its caption) in the part of the control that the item's designer bounds give it.</summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Private _root As LayoutControlGroup
        Private _initializing As Boolean

        Public Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public Property OptionsView As New LayoutOptionsView

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value
                PerformItemsLayout()
            End Set
        End Property

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            PerformItemsLayout()
        End Sub

        Friend Sub PerformItemsLayout()
            If _root Is Nothing OrElse _initializing Then Return
            ' Groups are flattened here: their items are placed by their own bounds and no group
            ' caption or border is drawn, whereas the vendor's control draws a group's caption and
            ' border when GroupBordersVisible is True.
            Dim items = _root.AllItems().Where(Function(i) Not TypeOf i Is LayoutControlGroup).ToList()
            For Each i In items
                i.Owner = Me
            Next
            Dim shown = items.Where(Function(i) i.IsShown).ToList()
            Dim hidden = items.Where(Function(i) Not i.IsShown).OfType(Of LayoutControlItem)()
            For Each h In hidden
                If h.Control IsNot Nothing Then h.Control.Visible = False
                If h.Label IsNot Nothing Then h.Label.Visible = False
            Next
            If shown.Count = 0 Then Return
            ' Rows are the items' top edges; hidden rows give their height to the rows shown.
            Dim rows = shown.Select(Function(i) i.Location.Y).Distinct().OrderBy(Function(y) y).ToList()
            Dim rowHeights = rows.Select(Function(y) shown.Where(Function(i) i.Location.Y = y).Min(Function(i) Math.Max(1, i.Size.Height))).ToList()
            Dim designWidth = Math.Max(1, shown.Max(Function(i) i.Location.X + i.Size.Width))
            ' Rows and columns are stretched or shrunk in proportion to the client size, and
            ' MinSize and MaxSize are ignored in this stub, whereas the vendor's control keeps
            ' items within their size constraints.
            Dim fy = ClientSize.Height / Math.Max(1, rowHeights.Sum())
            Dim fx = ClientSize.Width / designWidth
            Dim top = 0.0
            Dim rowTop As New Dictionary(Of Integer, Double)
            For r = 0 To rows.Count - 1
                rowTop(rows(r)) = top
                top += rowHeights(r) * fy
            Next
            For Each item In shown.OfType(Of LayoutControlItem)()
                If item.Control Is Nothing Then Continue For
                Dim bounds As New Rectangle(CInt(item.Location.X * fx), CInt(rowTop(item.Location.Y)), CInt(item.Size.Width * fx), CInt(item.Size.Height * fy))
                bounds = New Rectangle(bounds.X + item.Padding.Left, bounds.Y + item.Padding.Top, Math.Max(0, bounds.Width - item.Padding.Left - item.Padding.Right), Math.Max(0, bounds.Height - item.Padding.Top - item.Padding.Bottom))
                If item.TextVisible AndAlso Not String.IsNullOrEmpty(item.Text) Then
                    If item.Label Is Nothing Then
                        item.Label = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
                        Controls.Add(item.Label)
                    End If
                    item.Label.Text = item.Text
                    item.Label.Visible = True
                    Dim textWidth = If(item.TextSize.Width > 0, item.TextSize.Width, TextRenderer.MeasureText(item.Text, Font).Width + 4)
                    ' Only Top gets a placement of its own; a caption set to Bottom or Right is
                    ' put on the left in this stub, unlike the vendor's control, which places it
                    ' on that side.
                    If item.TextLocation = Locations.Top Then
                        Dim textHeight = If(item.TextSize.Height > 0, item.TextSize.Height, Font.Height + 2)
                        item.Label.Bounds = New Rectangle(bounds.X, bounds.Y, bounds.Width, textHeight)
                        bounds = New Rectangle(bounds.X, bounds.Y + textHeight, bounds.Width, Math.Max(0, bounds.Height - textHeight))
                    Else
                        item.Label.Bounds = New Rectangle(bounds.X, bounds.Y, textWidth, Math.Min(bounds.Height, Math.Max(Font.Height + 6, If(IsSingleLine(item.Control), item.Control.PreferredSize.Height, 0))))
                        bounds = New Rectangle(bounds.X + textWidth, bounds.Y, Math.Max(0, bounds.Width - textWidth), bounds.Height)
                    End If
                End If
                If item.Control.Parent IsNot Me Then Controls.Add(item.Control)
                If item.SizeConstraintsType <> SizeConstraintsType.Custom AndAlso IsSingleLine(item.Control) Then
                    bounds.Height = Math.Min(bounds.Height, item.Control.PreferredSize.Height)
                End If
                item.Control.Bounds = bounds
                item.Control.Visible = True
            Next
        End Sub

        ''' <summary>Editors of one line keep their own height; other controls fill their item.</summary>
        Private Shared Function IsSingleLine(c As Control) As Boolean
            If TypeOf c Is TextBoxBase Then Return Not DirectCast(c, TextBoxBase).Multiline
            Return TypeOf c Is ComboBox OrElse TypeOf c Is ButtonBase OrElse TypeOf c Is DateTimePicker OrElse TypeOf c Is Label OrElse TypeOf c Is UpDownBase
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            PerformItemsLayout()
        End Sub
    End Class
End Namespace
