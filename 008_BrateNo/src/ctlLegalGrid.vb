Imports System.Windows.Forms
Imports System.Drawing

Namespace BrateNo
''' <summary>
''' The picture of a section on the legal tab: its quarters split into sixteenths (or, with
''' UseSixtyFourthsSections, sixty-fourths), north-west first, in a checkerboard of Color1 and
''' Color2. The parts the legal in Value covers are filled with ActiveColor1/ActiveColor2, and a
''' gutter of GutterWidth pixels parts the quarters. A part clicked is added to Value, or taken
''' from it when Value covers it, and ValueChanged is raised.
''' </summary>
Public Class ctlLegalGrid
    Inherits Control

    Private _value As LegalUtil.Pattern
    Private _color1 As Color = Color.White
    Private _color2 As Color = Color.Gainsboro
    Private _activeColor1 As Color = Color.LightBlue
    Private _activeColor2 As Color = Color.SteelBlue
    Private _gutterWidth As Long = 6
    Private _useSixtyFourths As Boolean

    ''' <summary>Raised when the user clicks a part of the section (not when Value is set).</summary>
    Public Event ValueChanged As EventHandler

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    ''' <summary>
    ''' The parts to show filled; Nothing shows the section empty.
    ''' </summary>
    Public Property Value As LegalUtil.Pattern
        Get
            Return _value
        End Get
        Set(value As LegalUtil.Pattern)
            _value = value
            Me.Invalidate()
        End Set
    End Property

    Public Property Color1 As Color
        Get
            Return _color1
        End Get
        Set(value As Color)
            _color1 = value
            Me.Invalidate()
        End Set
    End Property

    Public Property Color2 As Color
        Get
            Return _color2
        End Get
        Set(value As Color)
            _color2 = value
            Me.Invalidate()
        End Set
    End Property

    Public Property ActiveColor1 As Color
        Get
            Return _activeColor1
        End Get
        Set(value As Color)
            _activeColor1 = value
            Me.Invalidate()
        End Set
    End Property

    Public Property ActiveColor2 As Color
        Get
            Return _activeColor2
        End Get
        Set(value As Color)
            _activeColor2 = value
            Me.Invalidate()
        End Set
    End Property

    Public Property GutterWidth As Long
        Get
            Return _gutterWidth
        End Get
        Set(value As Long)
            _gutterWidth = Math.Max(0, value)
            Me.Invalidate()
        End Set
    End Property

    Public Property UseSixtyFourthsSections As Boolean
        Get
            Return _useSixtyFourths
        End Get
        Set(value As Boolean)
            _useSixtyFourths = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Set by the legal tab's designer; the section picture does not change with them.
    ''' </summary>
    Public Property LotDisplayMode As Boolean
    Public Property SelectorColor As Color = Color.LightGray
    Public Property SelectorSize As Long = 70

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim cellsPerSide As Integer = If(_useSixtyFourths, 8, 4)
        Dim gutter As Integer = CInt(_gutterWidth)
        Dim quarterWidth As Single = (Me.ClientSize.Width - gutter) / 2.0!
        Dim quarterHeight As Single = (Me.ClientSize.Height - gutter) / 2.0!
        Dim perQuarter As Integer = cellsPerSide \ 2

        For row = 0 To cellsPerSide - 1
            For column = 0 To cellsPerSide - 1
                Dim x As Single = (column \ perQuarter) * (quarterWidth + gutter) + (column Mod perQuarter) * quarterWidth / perQuarter
                Dim y As Single = (row \ perQuarter) * (quarterHeight + gutter) + (row Mod perQuarter) * quarterHeight / perQuarter
                Dim checker As Boolean = (row + column) Mod 2 = 0
                Dim fill As Color
                If _CellCovered(row, column, cellsPerSide) Then
                    fill = If(checker, _activeColor1, _activeColor2)
                Else
                    fill = If(checker, _color1, _color2)
                End If
                Using b As New SolidBrush(fill)
                    e.Graphics.FillRectangle(b, x, y, quarterWidth / perQuarter, quarterHeight / perQuarter)
                End Using
            Next
        Next
        Using p As New Pen(Me.ForeColor)
            e.Graphics.DrawRectangle(p, 0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
        End Using
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim cellsPerSide As Integer = If(_useSixtyFourths, 8, 4)
        Dim gutter As Integer = CInt(_gutterWidth)
        Dim column As Integer = _CellAt(e.X, (Me.ClientSize.Width - gutter) / 2.0!, gutter, cellsPerSide \ 2)
        Dim row As Integer = _CellAt(e.Y, (Me.ClientSize.Height - gutter) / 2.0!, gutter, cellsPerSide \ 2)
        If row < 0 OrElse column < 0 Then Return
        Dim cell As LegalUtil.Pattern = _Cell(row, column, cellsPerSide)
        Dim parts As New LegalUtil.Pattern
        If _value IsNot Nothing Then parts.Add(_value)
        If parts.Contains(cell) Then parts.Subtract(cell) Else parts.Add(cell)
        Me.Value = parts
        RaiseEvent ValueChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>The row or column of the grid at a pixel, or -1 in the gutter.</summary>
    Private Shared Function _CellAt(pixel As Integer, quarterSize As Single, gutter As Integer, perQuarter As Integer) As Integer
        Dim quarter As Integer = If(pixel < quarterSize, 0, If(pixel >= quarterSize + gutter, 1, -1))
        If quarter < 0 Then Return -1
        Dim inQuarter As Integer = CInt(Math.Floor((pixel - quarter * (quarterSize + gutter)) / (quarterSize / perQuarter)))
        If inQuarter >= perQuarter Then Return -1
        Return quarter * perQuarter + inQuarter
    End Function

    ''' <summary>
    ''' Whether Value covers the cell at a row and column of the grid drawn (4x4 sixteenths or 8x8
    ''' sixty-fourths, north-west first). Quarters and their parts are numbered 1 2 / 3 4.
    ''' </summary>
    Private Function _CellCovered(row As Integer, column As Integer, cellsPerSide As Integer) As Boolean
        If _value Is Nothing OrElse _value.IsEmpty Then Return False
        Return _value.Contains(_Cell(row, column, cellsPerSide))
    End Function

    Private Shared Function _Cell(row As Integer, column As Integer, cellsPerSide As Integer) As LegalUtil.Pattern
        Dim cell As New LegalUtil.Pattern
        If cellsPerSide = 4 Then
            cell.SetSixteenth(_Part(row \ 2, column \ 2), _Part(row Mod 2, column Mod 2))
        Else
            cell.SetSixtyFourth(_Part(row \ 4, column \ 4), _Part((row \ 2) Mod 2, (column \ 2) Mod 2), _Part(row Mod 2, column Mod 2))
        End If
        Return cell
    End Function

    Private Shared Function _Part(southHalf As Integer, eastHalf As Integer) As Integer
        Return southHalf * 2 + eastHalf + 1
    End Function
End Class
End Namespace
