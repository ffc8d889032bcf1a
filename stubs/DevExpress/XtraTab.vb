' Stands in for DevExpress.XtraTab (the vendor's tab control): a TabControl of TabPages whose pages can be
' hidden (PageVisible) and which raises SelectedPageChanged.
Imports DevExpress.Utils

Namespace DevExpress.XtraTab
    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class
    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class PageAppearance
        Public Property Header As New AppearanceObject
        Public Property HeaderActive As New AppearanceObject
        Public Property PageClient As New AppearanceObject
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _previous As XtraTabPage
        Private _showTabHeader As DefaultBoolean = DefaultBoolean.Default

        Public Property Appearance As New AppearanceObject
        Public Property AppearancePage As New PageAppearance
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Event SelectedPageChanged As TabPageChangedEventHandler

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value Else _pending = value
            End Set
        End Property

        Private _pending As XtraTabPage

        ''' <summary>Every page in the order it was first added, hidden ones too: a page shown again goes back to its place.</summary>
        Friend ReadOnly AllPages As New List(Of TabPage)

        ' The designers choose the page before they add the pages.
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If Not AllPages.Contains(e.Control) Then AllPages.Add(DirectCast(e.Control, TabPage))
            If e.Control Is _pending Then
                _pending = Nothing
                SelectedTab = DirectCast(e.Control, TabPage)
            End If
        End Sub

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        ''' <summary>False hides the tab headers: the pages fill the control.</summary>
        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return _showTabHeader
            End Get
            Set(value As DefaultBoolean)
                _showTabHeader = value
                If value = DefaultBoolean.False Then
                    Appearance2 = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                Else
                    SizeMode = TabSizeMode.Normal
                End If
            End Set
        End Property

        Private WriteOnly Property Appearance2 As TabAppearance
            Set(value As TabAppearance)
                MyBase.Appearance = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim page = SelectedTabPage
            If page Is _previous Then Return
            Dim prev = _previous
            _previous = page
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, page))
        End Sub

        ''' <summary>
        ''' After a page is taken out or put back: the page selected before stays selected (another
        ''' when it was the one taken out) and it alone shows, as the vendor's control does; the
        ''' framework's control keeps the selected index and leaves the page now there hidden.
        ''' Mono's TabPage.Visible sets nothing: the pages are shown and hidden as controls.
        ''' </summary>
        Friend Sub ShowSelected(selected As TabPage)
            If selected Is Nothing OrElse Not TabPages.Contains(selected) Then selected = SelectedTab
            If selected Is Nothing Then Return
            SelectedTab = selected
            For Each page As Control In TabPages
                page.Visible = page Is selected
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _previous = SelectedTabPage
        End Sub
    End Class

    ''' <summary>A tab page; PageVisible = False takes its tab out of the control until it is shown again.</summary>
    Public Class XtraTabPage
        Inherits TabPage

        Private _pageVisible As Boolean = True
        Private _owner As XtraTabControl

        Public Property Appearance As New PageAppearance

        Public Property PageVisible As Boolean
            Get
                Return _pageVisible
            End Get
            Set(value As Boolean)
                If value = _pageVisible Then Return
                _pageVisible = value
                If Not value Then
                    _owner = TryCast(Parent, XtraTabControl)
                    If _owner Is Nothing Then Return
                    Dim selected = _owner.SelectedTab
                    _owner.TabPages.Remove(Me)
                    _owner.ShowSelected(If(selected Is Me, Nothing, selected))
                ElseIf _owner IsNot Nothing Then
                    Dim selected = _owner.SelectedTab
                    Dim index = 0
                    For Each p In _owner.AllPages
                        If p Is Me Then Exit For
                        If _owner.TabPages.Contains(p) Then index += 1
                    Next
                    _owner.TabPages.Insert(Math.Min(index, _owner.TabPages.Count), Me)
                    _owner.ShowSelected(selected)
                End If
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Appearance.PageClient.ApplyTo(Me)
        End Sub
    End Class
End Namespace
