' Stand-in for Infragistics WinForms editors (Infragistics.Win.UltraWinEditors): the text editor is a TextBox and
' the combo editor a ComboBox over ValueListItems; ValueChanged is raised when the text or selection changes.

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraTextEditor
        Inherits TextBox

        Private _border As UIElementBorderStyle
        Public Shadows Property BorderStyle As UIElementBorderStyle
            Get
                Return _border
            End Get
            Set(value As UIElementBorderStyle)
                _border = value
                ' Every style but InsetSoft, None included, gets a single-line border in this
                ' stub, whereas Infragistics draws no border for None.
                MyBase.BorderStyle = If(value = UIElementBorderStyle.InsetSoft, Windows.Forms.BorderStyle.Fixed3D, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        ''' <summary>
        ''' This is only stored in this stub and does not change how the editor is drawn, unlike
        ''' Infragistics, where it turns theming on or off.
        ''' </summary>
        Public Property SupportThemes As Boolean

        Public Event ValueChanged As EventHandler

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>The items of an UltraComboEditor, kept in the ComboBox's own list.</summary>
    Public Class ValueListItemsCollection
        Implements IEnumerable(Of ValueListItem)

        Private ReadOnly _owner As ComboBox
        Friend Sub New(owner As ComboBox)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _owner.Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ValueListItem
            Get
                Return DirectCast(_owner.Items(index), ValueListItem)
            End Get
        End Property

        Public Function Add(dataValue As Object, displayText As String) As ValueListItem
            Return Add(New ValueListItem(dataValue, displayText))
        End Function

        Public Function Add(dataValue As Object) As ValueListItem
            Dim item = TryCast(dataValue, ValueListItem)
            If item Is Nothing Then item = New ValueListItem(dataValue, If(dataValue Is Nothing, "", dataValue.ToString()))
            _owner.Items.Add(item)
            Return item
        End Function

        ''' <summary>Every item, as objects.</summary>
        Public ReadOnly Property All As Object()
            Get
                Return _owner.Items.Cast(Of Object)().ToArray()
            End Get
        End Property

        Public Sub Remove(item As ValueListItem)
            _owner.Items.Remove(item)
        End Sub

        Public Sub Clear()
            _owner.Items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ValueListItem) Implements IEnumerable(Of ValueListItem).GetEnumerator
            Return _owner.Items.Cast(Of ValueListItem)().ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraComboEditor
        Inherits ComboBox

        Public Sub New()
            _items = New ValueListItemsCollection(Me)
        End Sub

        Private ReadOnly _items As ValueListItemsCollection
        Public Shadows ReadOnly Property Items As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Shadows Property SelectedItem As ValueListItem
            Get
                Return TryCast(MyBase.SelectedItem, ValueListItem)
            End Get
            Set(value As ValueListItem)
                MyBase.SelectedItem = value
            End Set
        End Property

        ''' <summary>The selected item's value, or the text typed when no item is selected.</summary>
        Public Property Value As Object
            Get
                Return If(SelectedItem Is Nothing, CObj(Text), SelectedItem.DataValue)
            End Get
            Set(value As Object)
                Dim match = Items.FirstOrDefault(Function(i) Object.Equals(i.DataValue, value))
                If match IsNot Nothing Then SelectedItem = match Else Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Public Shadows Property DropDownStyle As DropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, DropDownStyle.DropDownList, DropDownStyle.DropDown)
            End Get
            Set(value As DropDownStyle)
                MyBase.DropDownStyle = If(value = DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>Completes typed text from the items.</summary>
        Public Property AutoComplete As Boolean
            Get
                Return AutoCompleteMode <> AutoCompleteMode.None
            End Get
            Set(value As Boolean)
                AutoCompleteMode = If(value, AutoCompleteMode.SuggestAppend, AutoCompleteMode.None)
                If value Then AutoCompleteSource = AutoCompleteSource.ListItems
            End Set
        End Property

        ''' <summary>
        ''' These three are only stored in this stub and change nothing on screen, whereas in
        ''' Infragistics they set the combo's border, drop-down button look and theming.
        ''' </summary>
        Public Property BorderStyle As UIElementBorderStyle
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property SupportThemes As Boolean

        Public Event ValueChanged As EventHandler
        Public Event AfterCloseUp As EventHandler

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Protected Overrides Sub OnDropDownClosed(e As EventArgs)
            MyBase.OnDropDownClosed(e)
            RaiseEvent AfterCloseUp(Me, e)
        End Sub
    End Class

End Namespace
