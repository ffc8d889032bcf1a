' Stands in for DevExpress.Utils and its neighbours (the vendor's shared enums, appearance objects,
' popup menus, layout serialization attribute and look-and-feel settings) with plain WinForms parts.
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    Public Class KeyShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    Public Structure PointFloat
        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub
        Public Property X As Single
        Public Property Y As Single
    End Structure

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseImage As Boolean
    End Class

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    ''' <summary>Colours, font and text alignment of one part of a control; the controls read them when they paint.</summary>
    Public Class AppearanceObject
        Private _font As Font
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property GradientMode As LinearGradientMode
        Public Property Image As Image
        Public Property Options As New AppearanceOptions
        Public Property TextOptions As New TextOptions
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value
                Options.UseFont = value IsNot Nothing
            End Set
        End Property

        ''' <summary>Applies the colours and font this object uses to a control.</summary>
        Public Sub ApplyTo(target As Control)
            If Options.UseBackColor OrElse Not BackColor.IsEmpty Then If Not BackColor.IsEmpty Then target.BackColor = BackColor
            If Not ForeColor.IsEmpty Then target.ForeColor = ForeColor
            If _font IsNot Nothing Then target.Font = _font
        End Sub

        ''' <summary>Applies the colours and font this object uses to a grid cell style.</summary>
        Public Sub ApplyTo(style As DataGridViewCellStyle)
            If Not BackColor.IsEmpty Then style.BackColor = BackColor
            If Not ForeColor.IsEmpty Then style.ForeColor = ForeColor
            If _font IsNot Nothing Then style.Font = _font
            Select Case TextOptions.HAlignment
                Case HorzAlignment.Near : style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case HorzAlignment.Center : style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case HorzAlignment.Far : style.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatString <> "" AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
            End If
            Return value.ToString()
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    ''' <summary>One entry of a popup menu: shown as a ToolStripMenuItem when the menu opens.</summary>
    Public Class DXMenuItem
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Sub New(caption As String, click As EventHandler)
            Me.Caption = caption
            AddHandler Me.Click, click
        End Sub
        Public Property Caption As String
        Public Property Name As String
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Tag As Object
        Public Property Image As Image
        Public Event Click As EventHandler

        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Overridable Function CreateStripItem() As ToolStripItem
            Return New ToolStripMenuItem(Caption, Image, Sub(s, e) PerformClick()) With {.Enabled = Enabled, .Tag = Me}
        End Function
    End Class

    Public Class DXMenuItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DXMenuItem)
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            MyBase.New(caption)
        End Sub
        Public ReadOnly Property Items As New DXMenuItemCollection

        Friend Function CreateStrip() As ContextMenuStrip
            Dim strip As New ContextMenuStrip()
            For Each item In Items
                If Not item.Visible Then Continue For
                If item.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator())
                strip.Items.Add(item.CreateStripItem())
            Next
            Return strip
        End Function

        Friend Overrides Function CreateStripItem() As ToolStripItem
            Dim item As New ToolStripMenuItem(Caption, Image) With {.Enabled = Enabled, .Tag = Me}
            For Each child In Items
                If child.Visible Then item.DropDownItems.Add(child.CreateStripItem())
            Next
            Return item
        End Function
    End Class

    Public Class DXPopupMenu
        Inherits DXSubMenuItem
        Public Sub New()
        End Sub

        ''' <summary>Shows the visible items at a point of a control.</summary>
        Public Sub ShowPopup(owner As Control, location As Point)
            Dim strip = CreateStrip()
            If strip.Items.Count > 0 Then strip.Show(owner, location)
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Serializing
    Public Enum XtraSerializationVisibility
        Hidden
        Visible
        Content
        Collection
    End Enum

    ''' <summary>Marks a property that a saved layout carries by name.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class XtraSerializablePropertyAttribute
        Inherits Attribute
        Public Sub New()
            Me.New(XtraSerializationVisibility.Visible)
        End Sub
        Public Sub New(visibility As XtraSerializationVisibility)
            Me.Visibility = visibility
        End Sub
        Public ReadOnly Property Visibility As XtraSerializationVisibility
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    ''' <summary>
    ''' In this stub every member is a plain stored value, with no event and no effect on any
    ''' control, so setting SkinName or the mask colours changes nothing on screen. In DevExpress,
    ''' changing these settings raises the StyleChanged event and the controls that use this look
    ''' and feel repaint.
    ''' </summary>
    Public Class UserLookAndFeel
        Public Property SkinName As String = ""
        Public Property SkinMaskColor As Color
        Public Property SkinMaskColor2 As Color
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
        [Object]
    End Enum

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New(action As CollectionChangeAction, controllerRow As Integer)
            Me.Action = action
            Me.ControllerRow = controllerRow
        End Sub
        Public ReadOnly Property Action As CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer
    End Class
    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

    ''' <summary>A list whose rows have detail lists (master-detail data).</summary>
    Public Interface IRelationList
        Function GetDetailList(index As Integer, relationIndex As Integer) As IList
        Function GetRelationName(index As Integer, relationIndex As Integer) As String
        Function IsMasterRowEmpty(index As Integer, relationIndex As Integer) As Boolean
        ReadOnly Property RelationCount As Integer
    End Interface

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace
