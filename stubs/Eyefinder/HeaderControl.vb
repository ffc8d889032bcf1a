' Stand-in for the TD.Eyefinder header control: a panel with a caption band along its top, drawn in HeaderFont;
' its child controls sit below the band.

Namespace TD.Eyefinder

    Public Class HeaderControl
        Inherits Panel

        Private _headerFont As Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            Padding = New Padding(1, HeaderHeight + 1, 1, 1)
        End Sub

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return _headerFont.Height + 8
            End Get
        End Property

        Public Property HeaderFont As Font
            Get
                Return _headerFont
            End Get
            Set(value As Font)
                _headerFont = value
                Padding = New Padding(1, HeaderHeight + 1, 1, 1)
                Invalidate()
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim band As New Rectangle(0, 0, Width, HeaderHeight)
            Using brush As New Drawing2D.LinearGradientBrush(band, SystemColors.InactiveCaption, SystemColors.Control, Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, band)
            End Using
            TextRenderer.DrawText(e.Graphics, Text, _headerFont, New Rectangle(6, 0, Width - 12, HeaderHeight), SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub
    End Class

End Namespace
