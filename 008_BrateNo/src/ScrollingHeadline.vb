' Draws the control's text inside a one-pixel border color frame, centered vertically. When the
' text is wider than the control minus 16 pixels, it scrolls the text leftward like a ticker.
' OnPaint measures the text, draws it at a fixed or moving x, and then switches the timer on or
' off. Each 50 ms tick shifts the offset 2 pixels left and repaints. A second copy trails 20
' pixels behind the first so the loop reads as continuous. The measured text width is shared
' between paint and tick, a text change forces a repaint, and disposal stops the timer.
Imports System.Windows.Forms
Imports System.Drawing

Namespace BrateNo
Public Class ScrollingHeadline
    Inherits Control

    Private WithEvents _timer As New System.Windows.Forms.Timer
    Private _currentX As Integer = 0
    Private _stringWidth As Integer = 0
    Private _borderColor As Color

    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
        End Set
    End Property
    Public Sub TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        Me.Invalidate()
    End Sub
    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.DoubleBuffered = True
        InitializeComponent()
        ' At 2 pixels per 50 ms tick, the text moves about 40 pixels per second.
        _timer.Interval = 50
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)

        MyBase.OnPaint(e)

        Dim s As SizeF = e.Graphics.MeasureString(Me.Text, Me.Font)
        Dim b As New SolidBrush(Me.ForeColor)
        Dim p As New Pen(_borderColor)
        Dim xPosition As Integer
        Dim yPosition As Integer

        e.Graphics.DrawRectangle(p, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))

        ' The width is stored for the tick handler, which has no Graphics to measure with.
        _stringWidth = CInt(s.Width)

        If _timer.Enabled Then
            xPosition = _currentX
        Else
            ' Text that is not scrolling sits 8 pixels from the left edge, which matches the
            ' 16-pixel allowance tested below.
            xPosition = 8
        End If

        yPosition = CInt((Me.Height - s.Height) / 2)

        e.Graphics.DrawString(Me.Text, Me.Font, b, CSng(xPosition), CSng(yPosition))

        If _timer.Enabled Then
            ' The second copy follows 20 pixels after the first. For example, 300-pixel text at
            ' _currentX -100 puts it at x 220.
            xPosition = CInt(_currentX + s.Width + 20)
            If xPosition < Me.Width Then
                e.Graphics.DrawString(Me.Text, Me.Font, b, CSng(xPosition), CSng(yPosition))
            End If
        End If

        ' The timer is decided only after drawing, so newly too-wide text first paints static. For
        ' example, in a 200-pixel control, text 190 wide exceeds 184 and starts scrolling.
        If s.Width > Me.Width - 16 Then
            _timer.Enabled = True
        Else
            _timer.Enabled = False
        End If

        b.Dispose()
        p.Dispose()
    End Sub
    Private Sub _timer_Tick(sender As System.Object, e As System.EventArgs) Handles _timer.Tick
        ' Once the second copy reaches x 0 or less, the first is reset to the start, so the jump
        ' is barely visible. For 300-pixel text, this happens when _currentX reaches -320.
        If _currentX + _stringWidth + 20 <= 0 Then
            _currentX = 0
        End If

        _currentX -= 2
        Me.Invalidate()
    End Sub
    Private Sub ScrollingHeadline_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class
End Namespace
