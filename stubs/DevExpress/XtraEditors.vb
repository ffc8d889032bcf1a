' Stands in for DevExpress.XtraEditors (the vendor's editors, buttons and editor settings): each editor is the
' nearest WinForms control, with EditValue, Properties and the events the forms handle.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Enum ImageLocation
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum FindMode
        [Default]
        Always
        FindClick
    End Enum

    Public MustInherit Class FormatConditionRuleBase
        Public Property Appearance As New AppearanceObject
        ''' <summary>True when the rule's condition holds for the row.</summary>
        Public MustOverride Function IsFit(row As Object) As Boolean
    End Class

    ''' <summary>A format rule whose condition is "[Field] = value" (also &lt;&gt;), the form the designers use.</summary>
    Public Class FormatConditionRuleExpression
        Inherits FormatConditionRuleBase
        Public Property Expression As String = ""

        ''' <summary>
        ''' Only a single "[Field] = value" or "[Field] &lt;&gt; value" compared as text is
        ''' understood. Any other criteria (And, Or, &lt;, &gt;, functions) never fit here, unlike
        ''' DevExpress, which evaluates the whole criteria language on typed values.
        ''' </summary>
        Public Overrides Function IsFit(row As Object) As Boolean
            Dim m = System.Text.RegularExpressions.Regex.Match(Expression, "^\s*\[(\w+)\]\s*(=|<>)\s*'?([^']*?)'?\s*$")
            If Not m.Success OrElse row Is Nothing Then Return False
            Dim value = XtraGrid.Views.Base.ColumnView.ReadField(row, m.Groups(1).Value)
            Dim text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            Dim equal = String.Equals(text, m.Groups(3).Value, StringComparison.OrdinalIgnoreCase)
            Return If(m.Groups(2).Value = "=", equal, Not equal)
        End Function
    End Class

    ''' <summary>A text editor with EditValue and Properties: a TextBox inside a control that can also hold editor buttons.</summary>
    Public Class TextEdit
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _properties As RepositoryItemTextEdit
        Private _editValue As Object
        Private _settingText As Boolean
        Protected ReadOnly Box As New TextBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            _properties = CreateRepositoryItem()
            _properties.OwnerEdit = Me
            Controls.Add(Box)
            Size = New Size(100, 20)
            AddHandler Box.TextChanged, Sub(s, e) OnTextChanged(e)
            AddHandler Box.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Box.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler Box.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler Box.Click, Sub(s, e) OnClick(e)
            AddHandler Box.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property StyleController As Object
        Public Event EditValueChanged As EventHandler

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(value As String)
                Box.Text = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = value
                _settingText = True
                Try
                    Box.Text = FormatEditValue(value)
                Finally
                    _settingText = False
                End Try
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub SelectAll()
            Box.SelectAll()
        End Sub

        Public Property SelectionStart As Integer
            Get
                Return Box.SelectionStart
            End Get
            Set(value As Integer)
                Box.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return Box.SelectionLength
            End Get
            Set(value As Integer)
                Box.SelectionLength = value
            End Set
        End Property

        Protected Overridable Function FormatEditValue(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return value.ToString()
        End Function

        Protected Overridable Function ParseText(text As String) As Object
            Return text
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _settingText Then
                _editValue = ParseText(Box.Text)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Box.Focus()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ApplyProperties()
        End Sub

        ''' <summary>A numeric mask lets only digits, the decimal separator and the sign be typed.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' Each typed character is checked alone and EditMask is not read, so the digits
            ' allowed are not limited and a second separator or sign is not stopped. Other mask
            ' types are not enforced here at all, unlike DevExpress, which applies the whole mask.
            If _properties.Mask.MaskType = Mask.MaskType.Numeric AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso
               Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator.IndexOf(e.KeyChar) < 0 AndAlso e.KeyChar <> "-"c Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>Puts the settings of Properties on the text box.</summary>
        Friend Overridable Sub ApplyProperties()
            If _properties.MaxLength > 0 Then Box.MaxLength = _properties.MaxLength
            Box.ReadOnly = _properties.ReadOnly
            If Not _properties.Appearance.BackColor.IsEmpty Then Box.BackColor = _properties.Appearance.BackColor
            If Not _properties.Appearance.ForeColor.IsEmpty Then Box.ForeColor = _properties.Appearance.ForeColor
            If _properties.Appearance.Options.UseFont Then Font = _properties.Appearance.Font
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyProperties()
        End Sub
    End Class

    ''' <summary>A text editor with editor buttons beside the text; a click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _buttons As New List(Of Button)

        Protected Overrides Function CreateRepositoryItem() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Friend Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If Properties.TextEditStyle <> TextEditStyles.Standard Then Box.ReadOnly = True
            For Each b In _buttons
                Controls.Remove(b)
                b.Dispose()
            Next
            _buttons.Clear()
            For Each editorButton In Properties.ShownButtons
                Dim b As New Button With {.Width = If(editorButton.Width > 0, editorButton.Width, 20), .Dock = If(editorButton.IsLeft, DockStyle.Left, DockStyle.Right),
                                          .Image = editorButton.Image, .Enabled = editorButton.Enabled, .Tag = editorButton, .TabStop = False,
                                          .Text = If(editorButton.Image Is Nothing, editorButton.DisplayCaption, "")}
                AddHandler b.Click, Sub(s, e) PerformButtonClick(DirectCast(DirectCast(s, Button).Tag, EditorButton))
                _buttons.Add(b)
                Controls.Add(b)
            Next
            Box.BringToFront()
        End Sub

        ''' <summary>Raises ButtonPressed and ButtonClick for one editor button, here and on Properties.</summary>
        Public Sub PerformButtonClick(button As EditorButton)
            ' ButtonPressed and ButtonClick are raised together after the click here, unlike
            ' DevExpress, which raises ButtonPressed when the mouse goes down on the button.
            Dim args As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, args)
            Properties.RaiseButtonPressed(Me, args)
            RaiseEvent ButtonClick(Me, args)
            Properties.RaiseButtonClick(Me, args)
            OnEditorButtonClick(button)
        End Sub

        Protected Overridable Sub OnEditorButtonClick(button As EditorButton)
        End Sub
    End Class

    ''' <summary>An editor of a time of day: EditValue is a Date, the text shows the time.</summary>
    Public Class TimeEdit
        Inherits ButtonEdit

        ''' <summary>
        ''' With no Buttons set it gets ButtonEdit's one default button, which does nothing here,
        ''' and TimeEditStyle is not read. DevExpress gives TimeEdit spin buttons that step the
        ''' time.
        ''' </summary>
        Protected Overrides Function CreateRepositoryItem() As RepositoryItemTextEdit
            Return New RepositoryItemTimeEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property

        Public Property Time As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function FormatEditValue(value As Object) As String
            If TypeOf value Is Date Then Return CDate(value).ToLongTimeString()
            Return MyBase.FormatEditValue(value)
        End Function

        Protected Overrides Function ParseText(text As String) As Object
            Dim d As Date
            If Date.TryParse(text, d) Then Return d
            Return Nothing
        End Function
    End Class

    ''' <summary>A button beside a text box that drops its popup control down under the editor.</summary>
    Public Class PopupContainerEdit
        Inherits ButtonEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItemTextEdit
            Return New RepositoryItemPopupContainerEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupContainerEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupContainerEdit)
            End Get
        End Property

        Private _dropDown As ToolStripDropDown

        Public Sub ShowPopup()
            Dim popup = Properties.PopupControl
            If popup Is Nothing Then Return
            If popup.Parent IsNot Nothing Then popup.Parent.Controls.Remove(popup)
            popup.Visible = True
            _dropDown = New ToolStripDropDown With {.Padding = Padding.Empty}
            _dropDown.Items.Add(New ToolStripControlHost(popup) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = popup.Size})
            _dropDown.Show(Me, New Point(0, Height))
        End Sub

        Public Sub ClosePopup()
            If _dropDown IsNot Nothing Then _dropDown.Close()
        End Sub

        Protected Overrides Sub OnEditorButtonClick(button As EditorButton)
            ShowPopup()
        End Sub
    End Class

    ''' <summary>The panel a PopupContainerEdit drops down.</summary>
    Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize

        ' Shown only while its editor drops it down.
        Public Sub New()
            Visible = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A number editor: NumericUpDown with EditValue and Properties.MinValue/MaxValue.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown

        Public Sub New()
            Properties.OwnerSpin = Me
            Maximum = Decimal.MaxValue
            Minimum = Decimal.MinValue
        End Sub

        Public ReadOnly Property Properties As New RepositoryItemSpinEdit
        Public Event EditValueChanged As EventHandler

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = If(v Is Nothing OrElse IsDBNull(v), 0D, Math.Min(Maximum, Math.Max(Minimum, CDec(v))))
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A button with an appearance object.</summary>
    Public Class SimpleButton
        Inherits Button

        Public Property Appearance As New AppearanceObject
        Public Property ButtonStyle As BorderStyles
        Public Property StyleController As Object
        Public Property ToolTip As String
        Public Property AllowFocus As Boolean = True
        Public Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' ImageLocation, ButtonStyle and LookAndFeel are kept but not applied here, unlike
        ''' DevExpress, which places the image and draws the button by them.
        ''' </summary>
        Public Property ImageLocation As ImageLocation

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Appearance.ApplyTo(Me)
            If Not AllowFocus Then SetStyle(ControlStyles.Selectable, False)
            If Not String.IsNullOrEmpty(ToolTip) Then
                Dim tip As New System.Windows.Forms.ToolTip
                tip.SetToolTip(Me, ToolTip)
            End If
        End Sub
    End Class

    ''' <summary>A button that opens its DropDownControl (a popup menu) under itself when clicked.</summary>
    Public Class DropDownButton
        Inherits SimpleButton

        Public Property DropDownControl As Object

        ''' <summary>Where (on the screen) the drop-down menu opens: under the button.</summary>
        Protected Overridable Function CalcMenuLocation() As Point
            Return PointToScreen(New Point(0, Height))
        End Function

        ''' <summary>
        ''' Any click on the button opens the menu here, unlike DevExpress, where the main part
        ''' raises Click and only the arrow part opens the menu unless ActAsDropDown is set.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim location = CalcMenuLocation()
            If TypeOf DropDownControl Is Utils.Menu.DXPopupMenu Then
                DirectCast(DropDownControl, Utils.Menu.DXPopupMenu).ShowPopup(Me, PointToClient(location))
            ElseIf TypeOf DropDownControl Is XtraBars.PopupMenu Then
                DirectCast(DropDownControl, XtraBars.PopupMenu).ShowPopup(location)
            End If
        End Sub
    End Class

    ''' <summary>A checked list whose items are CheckedListBoxItem; ItemCheck is raised after the check changes.</summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Public Sub New()
            Items = New CheckedListBoxItemCollection(Me)
        End Sub

        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
        Public Shadows Property BorderStyle As BorderStyles
        Public Property CheckMember As String
        Public Property CheckStyle As CheckStyles
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image
        Public Shadows Event ItemCheck As Controls.ItemCheckEventHandler

        Friend ReadOnly Property BaseItems As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        ''' <summary>Bound to a data source, an item is ticked as its CheckMember property says.</summary>
        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            If DataSource Is Nothing OrElse String.IsNullOrEmpty(CheckMember) Then Return
            For i = 0 To MyBase.Items.Count - 1
                SetItemChecked(i, CBool(MyBase.Items(i).GetType().GetProperty(CheckMember).GetValue(MyBase.Items(i))))
            Next
        End Sub

        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            ' A bound item takes its new check back into its CheckMember property.
            If DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(CheckMember) Then
                MyBase.Items(ice.Index).GetType().GetProperty(CheckMember).SetValue(MyBase.Items(ice.Index), ice.NewValue = CheckState.Checked)
            End If
            Dim index = ice.Index
            Dim state = ice.NewValue
            If IsHandleCreated Then
                BeginInvoke(New Action(Sub() RaiseEvent ItemCheck(Me, New Controls.ItemCheckEventArgs(index, state))))
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Two panels beside each other with a splitter.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                If value > 0 Then SplitterDistance = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Ellipsis
        Glyph
        Combo
        Left
        Right
        Up
        Down
        Close
        OK
        Plus
        Minus
        Delete
        Search
        Clear
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum StyleIndeterminate
        Grayed
        Unchecked
        Inactive
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
    End Enum

    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As SerializableAppearanceObject,
                       toolTip As String, tag As Object, superTip As Object, enableImageTransparency As Boolean)
            ' superTip and enableImageTransparency are taken but not kept here, unlike DevExpress,
            ' which keeps the button's SuperTip.
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            Me.ImageLocation = imageLocation
            Me.Image = image
            Me.Shortcut = shortcut
            If appearance IsNot Nothing Then Me.Appearance = appearance
            Me.ToolTip = toolTip
            Me.Tag = tag
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageLocation As ImageLocation
        Public Property Image As Image
        Public Property Shortcut As KeyShortcut
        Public Property Appearance As AppearanceObject = New SerializableAppearanceObject
        Public Property ToolTip As String
        Public Property Tag As Object

        ''' <summary>The text a button without an image shows.</summary>
        Public ReadOnly Property DisplayCaption As String
            Get
                If Not String.IsNullOrEmpty(Caption) Then Return Caption
                ' Plain characters stand for the Kind here, unlike DevExpress, which draws a glyph
                ' for it.
                Select Case Kind
                    Case ButtonPredefines.Combo, ButtonPredefines.Down : Return "v"
                    Case ButtonPredefines.Up : Return "^"
                    Case ButtonPredefines.Left : Return "<"
                    Case ButtonPredefines.Right : Return ">"
                    Case ButtonPredefines.Plus : Return "+"
                    Case ButtonPredefines.Minus : Return "-"
                    Case ButtonPredefines.Close, ButtonPredefines.Delete, ButtonPredefines.Clear : Return "x"
                    Case Else : Return "..."
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class CheckedListBoxItem
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Property Value As Object
        Public Property Description As String
        Public Overrides Function ToString() As String
            If Not String.IsNullOrEmpty(Description) Then Return Description
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    ''' <summary>The items of a CheckedListBoxControl: values are wrapped in CheckedListBoxItem.</summary>
    Public Class CheckedListBoxItemCollection
        Implements IEnumerable
        Private ReadOnly _owner As CheckedListBoxControl
        Friend Sub New(owner As CheckedListBoxControl)
            _owner = owner
        End Sub
        Public Function Add(value As Object) As Integer
            Return Add(value, CheckState.Unchecked)
        End Function
        Public Function Add(value As Object, state As CheckState) As Integer
            Dim item = If(TryCast(value, CheckedListBoxItem), New CheckedListBoxItem(value))
            Return _owner.BaseItems.Add(item, state)
        End Function
        Public Function Add(value As Object, isChecked As Boolean) As Integer
            Return Add(value, If(isChecked, CheckState.Checked, CheckState.Unchecked))
        End Function
        Public Sub Clear()
            _owner.BaseItems.Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _owner.BaseItems.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As CheckedListBoxItem
            Get
                Return DirectCast(_owner.BaseItems(index), CheckedListBoxItem)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _owner.BaseItems.GetEnumerator()
        End Function
    End Class

    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    Public Class ComboBoxItemCollection
        Inherits List(Of Object)
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
        Public Property ShowPlaceHolders As Boolean = True
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Enum TimeEditStyle
        SpinButtons
        TouchUI
    End Enum

    ''' <summary>An editor's settings: shared by a stand-alone editor (its Properties) or by grid columns (ColumnEdit).</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property Appearance As New AppearanceObject
        Public Property Tag As Object
        Friend Property OwnerEdit As TextEdit

        Private _readOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                ' Only a change to ReadOnly reaches the editor at once here. MaxLength and
                ' Appearance reach it only when its handle is made or EndInit runs, unlike
                ' DevExpress, where a changed setting shows at once.
                If OwnerEdit IsNot Nothing Then OwnerEdit.ApplyProperties()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If OwnerEdit IsNot Nothing Then OwnerEdit.ApplyProperties()
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property Mask As New Mask.MaskProperties
        Public Property MaxLength As Integer
        ''' <summary>
        ''' NullText, DisplayFormat and EditFormat are never read by TextEdit here, unlike
        ''' DevExpress, where they shape the text shown and edited.
        ''' </summary>
        Public Property NullText As String = ""
        Public Property DisplayFormat As New FormatInfo
        Public Property EditFormat As New FormatInfo
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection

        ' The designers list every button, so the one default button is only used while the list is empty.
        Friend ReadOnly Property ShownButtons As List(Of EditorButton)
            Get
                If Buttons.Count = 0 Then Return New List(Of EditorButton) From {New EditorButton}
                Return Buttons.Where(Function(b) b.Visible).ToList()
            End Get
        End Property
        Public Property TextEditStyle As TextEditStyles
        Public Property ButtonsStyle As BorderStyles
        Public Event ButtonPressed As ButtonPressedEventHandler
        Public Event ButtonClick As ButtonPressedEventHandler

        Friend Sub RaiseButtonPressed(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
        End Sub
        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ComboBoxItemCollection
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Property TimeEditStyle As TimeEditStyle
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemButtonEdit
        Public Property PopupControl As PopupContainerControl
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Friend Property OwnerSpin As SpinEdit
        ''' <summary>
        ''' Both limits live on the owning SpinEdit. An item without one, such as a grid column's
        ''' ColumnEdit, reads 0 and drops what is set. An unset limit on a SpinEdit reads as the
        ''' Decimal limit. Setting both to 0 makes the range zero to zero, unlike DevExpress, where
        ''' both at 0 mean no range.
        ''' </summary>
        Public Property MaxValue As Decimal
            Get
                Return If(OwnerSpin Is Nothing, 0D, OwnerSpin.Maximum)
            End Get
            Set(value As Decimal)
                If OwnerSpin IsNot Nothing Then OwnerSpin.Maximum = value
            End Set
        End Property
        Public Property MinValue As Decimal
            Get
                Return If(OwnerSpin Is Nothing, 0D, OwnerSpin.Minimum)
            End Get
            Set(value As Decimal)
                If OwnerSpin IsNot Nothing Then OwnerSpin.Minimum = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Property Caption As String = ""
        Public Property NullStyle As StyleIndeterminate
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
    End Class

    ''' <summary>A grid cell shown as a link; clicking the cell raises Click.</summary>
    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItem
        Public Event Click As EventHandler
        Friend Sub RaiseClick(sender As Object)
            RaiseEvent Click(sender, EventArgs.Empty)
        End Sub
    End Class
End Namespace
