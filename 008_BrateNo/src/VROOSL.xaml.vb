' Draws a clickable grid of rectangles, each tagged with a Pattern, and keeps one combined Pattern
' for the whole control. Clicking a fine cell or one of the rotated selector rectangles toggles
' that rectangle's Pattern in the combined value. It then repaints the fine cells, turns the
' result into a string through the PatternProvider and raises LegalUpdated. Setting CurrentLegal,
' directly or through its dependency property, parses a string back into the combined Pattern and
' repaints. UseSixtyFouthsSections switches between a 4-by-4 and an 8-by-8 layout of fine cells,
' rebuilding every generated rectangle.
Imports System.Windows.Markup
Imports BrateNo.LegalUtil
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Shapes

Namespace BrateNo
Partial Public Class VROOSL
    Inherits UserControl

    ''' <summary>
    ''' Raised only after a click changes the selection, carrying the string the provider built;
    ''' setting CurrentLegal from outside does not raise it.
    ''' </summary>
    Public Event LegalUpdated(legal As String)

    ''' <summary>
    ''' Filled by buildQQQMappings: 64 entries, one per cell of the 8-by-8 layout in row-major
    ''' order, each a three-number array passed to SetSixtyFourth.
    ''' </summary>
    Private QQQMapping(63)() As Integer


    ''' <summary>
    ''' The combined selection that clicks add to or subtract from and that UpdateDisplay compares
    ''' each cell against.
    ''' </summary>
    Private _pattern As Pattern = New Pattern
    Private _provider As PatternProvider = New PatternProvider(ResolutionModes.LegalTraditional)

    ''' <summary>
    ''' Holds only the fine cells (16 or 64), which are the only rectangles UpdateDisplay recolors;
    ''' selector rectangles are not in this list.
    ''' </summary>
    Private _Sections As New List(Of Rectangle)

    Private mValue As String

    Public Property CurrentLegal As String
        Get
            Return _CurrentLegal
        End Get
        Set(ByVal value As String)
            ' The field is stored before parsing, so if the provider throws, the text is kept but
            ' _pattern and the display stay as they were.
            _CurrentLegal = value
            Try
                SetCurrentLegal(_CurrentLegal)
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Shared CurrentLegalProperty As DependencyProperty = _
DependencyProperty.Register("CurrentLegal", _
 GetType(String), GetType(VROOSL), New PropertyMetadata(Nothing, AddressOf OnCurrentLegalChanged))

    ''' <summary>
    ''' Routes dependency property changes, such as those from a binding, into the CLR setter so the
    ''' string gets parsed and shown.
    ''' </summary>
    Private Shared Sub OnCurrentLegalChanged(d As DependencyObject, e As DependencyPropertyChangedEventArgs)
        DirectCast(d, VROOSL).CurrentLegal = DirectCast(e.NewValue, String)
    End Sub

    Private _CurrentLegal As String

    Public Property UseSixtyFouthsSections As Boolean
        Get
            Return _useSixtyFourthsSections
        End Get
        Set(ByVal value As Boolean)
            ' Rebuilds the rectangles for the new layout, then repaints them from the existing
            ' _pattern so the selection survives the switch.
            _useSixtyFourthsSections = value
            initGrid()
            UpdateDisplay()
        End Set
    End Property

    Private _useSixtyFourthsSections As Boolean


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        initGrid()
        ' Add any initialization after the InitializeComponent() call.


    End Sub



    Private Sub initGrid()
        buildQQQMappings()

        ' Every generated rectangle carries a Pattern in its Tag, so this removes the previous
        ' cells and selectors and stops a rebuild from stacking duplicates.
        For Each old As Rectangle In LayoutRoot.Children.OfType(Of Rectangle)().Where(Function(x) TypeOf x.Tag Is Pattern).ToList()
            LayoutRoot.Children.Remove(old)
        Next
        _Sections.Clear()

        If _useSixtyFourthsSections Then
            Me.buildGrid64()
            Me.buildQQSelectors()
        Else
            Me.buildGrid16()
        End If

        Me.buildQSelectors()
        Me.buildAllSelector()
        AddClickHandlers()
    End Sub

    Private Sub buildGrid64()
        Dim sectionIndex As Integer = 0
        For row As Integer = 1 To 8
            For column As Integer = 1 To 8
                Dim r As Rectangle = New Rectangle()
                r.Stroke = New SolidColorBrush(Colors.Black)
                r.StrokeThickness = 0.25
                r.SetResourceReference(Rectangle.FillProperty, "NormalFill")

                ' For example, index 8 (second row, first column) maps to {1, 1, 3} and index 63
                ' maps to {4, 4, 4}.
                Dim QQQ As Integer() = IndexToQQQ(sectionIndex)
                Dim p As Pattern = New Pattern
                p.SetSixtyFourth(QQQ(0), QQQ(1), QQQ(2))
                r.Tag = p

                Grid.SetColumn(r, column - 1)
                Grid.SetRow(r, row - 1)
                LayoutRoot.Children.Add(r)
                _Sections.Add(r)
                sectionIndex += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Places a 45-degree-rotated rectangle over each 2-by-2 block of the 8-by-8 cells, giving a
    ''' diamond that selects that block's sixteenth.
    ''' </summary>
    Private Sub buildQQSelectors()
        ' Setup the small QQ selectors
        Dim sectionIndex As Integer = 0
        For row As Integer = 1 To 4
            For column As Integer = 1 To 4
                Dim r As Rectangle = New Rectangle()
                r.Stroke = New SolidColorBrush(Colors.Black)
                r.StrokeThickness = 0.5
                r.SetResourceReference(Rectangle.FillProperty, "NormalFill")
                r.Margin = New Thickness(8)

                Dim QQ As Integer() = IndexToQQ(sectionIndex)
                Dim p As Pattern = New Pattern
                p.SetSixteenth(QQ(0), QQ(1))
                r.Tag = p

                Dim transform As RotateTransform = New RotateTransform(45)
                r.RenderTransformOrigin = New Point(0.5, 0.5)
                r.RenderTransform = transform

                ' row and column 1..4 map to cells 0, 2, 4, 6, each spanning two cells, so the
                ' diamonds line up with the blocks.
                Grid.SetColumn(r, (column * 2) - 2)
                Grid.SetColumnSpan(r, 2)
                Grid.SetRow(r, (row * 2) - 2)
                Grid.SetRowSpan(r, 2)
                LayoutRoot.Children.Add(r)

                AddHandler r.MouseDown, AddressOf SectionClicked

                sectionIndex += 1
            Next
        Next
    End Sub


    ''' <summary>
    ''' The four rectangles are numbered 1 to 4 in row-major order (top-left, top-right,
    ''' bottom-left, bottom-right).
    ''' </summary>
    Private Sub buildQSelectors()
        Dim sectionIndex As Integer = 0
        For row As Integer = 1 To 2
            For column As Integer = 1 To 2
                Dim r As Rectangle = New Rectangle()
                r.Stroke = New SolidColorBrush(Colors.Black)
                r.StrokeThickness = 0.5
                r.SetResourceReference(Rectangle.FillProperty, "NormalFill")
                r.Margin = New Thickness(7)

                Dim p As Pattern = New Pattern
                p.SetQuarter(sectionIndex + 1)
                r.Tag = p

                Dim transform As RotateTransform = New RotateTransform(45)
                r.RenderTransformOrigin = New Point(0.5, 0.5)
                r.RenderTransform = transform

                ' 1..2 maps to cells 1 and 5, spanning two, which centers each diamond in its
                ' 4-by-4 quadrant of the eight-cell layout.
                Grid.SetColumn(r, (column * 4) - 3)
                Grid.SetColumnSpan(r, 2)
                Grid.SetRow(r, (row * 4) - 3)
                Grid.SetRowSpan(r, 2)
                LayoutRoot.Children.Add(r)

                AddHandler r.MouseDown, AddressOf SectionClicked

                sectionIndex += 1
            Next
        Next
    End Sub

    Private Sub buildAllSelector()
        'Setup the ALL selector
        Dim r As Rectangle = New Rectangle()
        r.Stroke = New SolidColorBrush(Colors.Black)
        r.StrokeThickness = 0.5
        r.SetResourceReference(Rectangle.FillProperty, "NormalFill")
        r.Margin = New Thickness(6)


        ' Holds all four quarters, so clicking this center diamond selects or clears the whole
        ' grid.
        Dim p As Pattern = New Pattern
        p.SetQuarter(QuarterTypes.Q1)
        p.SetQuarter(QuarterTypes.Q2)
        p.SetQuarter(QuarterTypes.Q3)
        p.SetQuarter(QuarterTypes.Q4)
        r.Tag = p


        Dim transform As RotateTransform = New RotateTransform(45)
        r.RenderTransformOrigin = New Point(0.5, 0.5)
        r.RenderTransform = transform

        ' Cells 3 and 4 are the middle of the eight-cell layout.
        Grid.SetColumn(r, 3)
        Grid.SetColumnSpan(r, 2)
        Grid.SetRow(r, 3)
        Grid.SetRowSpan(r, 2)
        LayoutRoot.Children.Add(r)
        AddHandler r.MouseDown, AddressOf SectionClicked
    End Sub

    Private Sub buildGrid16()
        Dim sectionIndex As Integer = 0
        For row As Integer = 1 To 4
            For column As Integer = 1 To 4
                Dim r As Rectangle = New Rectangle()
                r.Stroke = New SolidColorBrush(Colors.Black)
                r.StrokeThickness = 0.5
                r.SetResourceReference(Rectangle.FillProperty, "NormalFill")

                Dim QQ As Integer() = IndexToQQ(sectionIndex)
                Dim p As Pattern = New Pattern
                p.SetSixteenth(QQ(0), QQ(1))
                r.Tag = p
                ' Same as 2 * column - 2: columns 0, 2, 4, 6, each spanning two, so the 4-by-4
                ' cells fill the same eight-cell layout.
                Grid.SetColumn(r, (column + (column - 2)))
                Grid.SetRow(r, (row + (row - 2)))
                Grid.SetColumnSpan(r, 2)
                Grid.SetRowSpan(r, 2)
                LayoutRoot.Children.Add(r)
                _Sections.Add(r)
                sectionIndex += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Only the fine cells get handlers here; each selector builder attaches its own.
    ''' </summary>
    Private Function AddClickHandlers()
        For Each r As Rectangle In _Sections
            AddHandler r.MouseDown, AddressOf SectionClicked
        Next
    End Function

    ''' <summary>
    ''' Any failure, such as a sender that is not a Rectangle or a Tag that is not a Pattern, is
    ''' silently ignored.
    ''' </summary>
    Private Sub SectionClicked(sender As Object, e As MouseButtonEventArgs)
        Try
            Dim r As Rectangle = DirectCast(sender, Rectangle)
            Dim p As Pattern = DirectCast(r.Tag, Pattern)

            togglePattern(p)
            UpdateDisplay()
            UpdateCurrentLegal()
        Catch ex As Exception
        End Try
    End Sub
    Private Function UpdateDisplay()
        For i As Integer = 1 To _Sections.Count
            Dim r As Rectangle = _Sections(i - 1)
            Dim p As Pattern = DirectCast(r.Tag, Pattern)
            If _pattern.Contains(p) Then
                _Sections(i - 1).Fill = DirectCast(Resources("SelectedFill"), Brush)
            Else
                _Sections(i - 1).Fill = DirectCast(Resources("NormalFill"), Brush)
            End If
        Next
    End Function

    ''' <summary>
    ''' Writes the field rather than the property so the setter does not re-parse the string just
    ''' produced.
    ''' </summary>
    Private Function UpdateCurrentLegal()
        _CurrentLegal = _provider.GetMatchingPatternString(_pattern)
        RaiseEvent LegalUpdated(_CurrentLegal)
    End Function

    Private Function SetCurrentLegal(legal As String)
        _pattern = _provider.GetPattern(legal)
        UpdateDisplay()
    End Function


    ''' <summary>
    ''' Maps a row-major index of the 4-by-4 cells to {block, position}. Both use the order
    ''' top-left, top-right, bottom-left, bottom-right, matching the quarter numbering. For example,
    ''' index 6 (second row, third column) gives {2, 3}.
    ''' </summary>
    Private Function IndexToQQ(index As Integer) As Integer()
        Dim list As New List(Of Integer())
        list.Add({1, 1})
        list.Add({1, 2})
        list.Add({2, 1})
        list.Add({2, 2})
        list.Add({1, 3})
        list.Add({1, 4})
        list.Add({2, 3})
        list.Add({2, 4})
        list.Add({3, 1})
        list.Add({3, 2})
        list.Add({4, 1})
        list.Add({4, 2})
        list.Add({3, 3})
        list.Add({3, 4})
        list.Add({4, 3})
        list.Add({4, 4})

        Return list(index)
    End Function


    Private Function IndexToQQQ(index As Integer) As Integer()
        Return QQQMapping(index)
    End Function


    ''' <summary>
    ''' Builds the 64-entry table from one 16-value sequence read at three rates. It first repeats
    ''' each value over four cells, then over two, then once per cell. Each of the three numbers
    ''' therefore follows the same quadrant numbering at a finer level.
    ''' </summary>
    Private Sub buildQQQMappings()
        Dim qq() As Integer = New Integer(15) {1, 2, 1, 2, 1, 2, 1, 2, _
                                                                    3, 4, 3, 4, 3, 4, 3, 4}
        ' Two self-concatenations repeat the 16 values to 64, so qq(k) equals qq(k Mod 16) for k
        ' up to 63.
        qq = qq.Concat(qq).ToArray()
        qq = qq.Concat(qq).ToArray()

        Dim big As Integer = 1
        Dim medium As Integer = 2
        Dim small As Integer = 4
        Dim q(63) As Integer
        Dim qq_(63) As Integer
        Dim qqq_(63) As Integer
        Dim listIndex As Integer = 0

        'Makes List Q
        For k = 1 To 16
            ' q(i) = qq(i \ 4); for example q(9) = qq(2) = 1.
            For j = 1 To small
                q(listIndex) = qq(k - 1)
                listIndex += 1
            Next
        Next

        'Makes List QQ
        listIndex = 0
        ' qq_(i) = qq(i \ 2); for example qq_(9) = qq(4) = 1.
        For k = 1 To 32
            For j = 1 To medium
                qq_(listIndex) = qq(k - 1)
                listIndex += 1
            Next
        Next

        'Makes List QQQ
        For k = 0 To 63
            qqq_(k) = qq(k)
        Next

        'combine all three lists
        For k = 0 To 63
            QQQMapping(k) = {q(k), qq_(k), qqq_(k)}
        Next
    End Sub

    ''' <summary>
    ''' Subtracts the clicked Pattern when the selection already contains it and adds it otherwise,
    ''' so repeated clicks alternate.
    ''' </summary>
    Private Sub togglePattern(pattern As Pattern)
        If _pattern.Contains(pattern) Then
            _pattern.Subtract(pattern)
        Else
            _pattern.Add(pattern)
        End If
    End Sub
End Class
End Namespace
