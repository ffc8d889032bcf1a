' Stand-in for the Ascend gradient controls (Ascend, Ascend.Windows.Forms): a button, caption and panel that paint
' a two-colour gradient behind their text and image. The button shows its highlight colours while the pointer is
' over it and its active colours while pressed (and after a click when StayActiveAfterClick).
Imports System.Drawing.Drawing2D

Namespace Ascend

    ''' <summary>Border widths (one for every side).</summary>
    Public Class Border
        Public Sub New(all As Integer)
            Me.All = all
        End Sub
        Public Property All As Integer
    End Class

    Public Class BorderColor
        Public Sub New(all As Color)
            Me.All = all
        End Sub
        Public Property All As Color
    End Class

    Public Class CornerRadius
        Public Sub New(all As Integer)
            Me.All = all
        End Sub
        Public Property All As Integer
    End Class

End Namespace

Namespace Ascend.Windows.Forms

    Public Enum RenderMode
        None
        System
        Basic
        Modern
    End Enum

    ''' <summary>Paints the gradient, border, image and text shared by the controls.</summary>
    Friend Module GradientPainter
        Public Sub Paint(g As Graphics, bounds As Rectangle, high As Color, low As Color, mode As LinearGradientMode, border As Border, borderColor As BorderColor, radius As CornerRadius, antiAlias As Boolean)
            If bounds.Width <= 0 OrElse bounds.Height <= 0 Then Return
            g.SmoothingMode = If(antiAlias, SmoothingMode.AntiAlias, SmoothingMode.Default)
            Using path = Shape(bounds, If(radius Is Nothing, 0, radius.All)), brush As New LinearGradientBrush(bounds, high, low, mode)
                g.FillPath(brush, path)
                If border IsNot Nothing AndAlso border.All > 0 Then
                    Using pen As New Pen(If(borderColor Is Nothing, SystemColors.ControlDark, borderColor.All), border.All)
                        g.DrawPath(pen, path)
                    End Using
                End If
            End Using
        End Sub

        Private Function Shape(r As Rectangle, radius As Integer) As GraphicsPath
            Dim path As New GraphicsPath()
            r = New Rectangle(r.X, r.Y, r.Width - 1, r.Height - 1)
            If radius <= 0 Then path.AddRectangle(r) : Return path
            Dim d = Math.Min(radius * 2, Math.Min(r.Width, r.Height))
            path.AddArc(r.X, r.Y, d, d, 180, 90)
            path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function

        Public Sub PaintContent(g As Graphics, bounds As Rectangle, text As String, font As Font, foreColor As Color, textAlign As ContentAlignment, image As Image, imageAlign As ContentAlignment, enabled As Boolean)
            If image IsNot Nothing Then
                Dim at = Place(bounds, image.Size, imageAlign)
                If enabled Then g.DrawImage(image, at.X, at.Y, image.Width, image.Height) Else ControlPaint.DrawImageDisabled(g, image, at.X, at.Y, Color.Transparent)
            End If
            If Not String.IsNullOrEmpty(text) Then
                TextRenderer.DrawText(g, text, font, bounds, If(enabled, foreColor, SystemColors.GrayText), Flags(textAlign))
            End If
        End Sub

        Private Function Place(bounds As Rectangle, size As Size, align As ContentAlignment) As Point
            Dim x = bounds.X + 4, y = bounds.Y + (bounds.Height - size.Height) \ 2
            Select Case align
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : x = bounds.X + (bounds.Width - size.Width) \ 2
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : x = bounds.Right - size.Width - 4
            End Select
            Select Case align
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight : y = bounds.Y + 2
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : y = bounds.Bottom - size.Height - 2
            End Select
            Return New Point(x, y)
        End Function

        Private Function Flags(align As ContentAlignment) As TextFormatFlags
            Dim f = TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis
            Select Case align
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : f = f Or TextFormatFlags.HorizontalCenter
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : f = f Or TextFormatFlags.Right
            End Select
            Select Case align
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight : f = f Or TextFormatFlags.VerticalCenter
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : f = f Or TextFormatFlags.Bottom
            End Select
            Return f
        End Function
    End Module

    Public Class GradientNavigationButton
        Inherits Button

        Private _hover, _pressed, _active As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property GradientHighColor As Color = SystemColors.ControlLightLight
        Public Property GradientLowColor As Color = SystemColors.Control
        Public Property HighlightGradientHighColor As Color = Color.LightYellow
        Public Property HighlightGradientLowColor As Color = Color.Gold
        Public Property ActiveGradientHighColor As Color = Color.Gold
        Public Property ActiveGradientLowColor As Color = Color.Orange
        Public Property AntiAlias As Boolean
        Public Property StayActiveAfterClick As Boolean
        ''' <summary>
        ''' Stored but never read when painting here, so every mode draws the same gradient, whereas
        ''' in Ascend this setting chooses how the control is drawn.
        ''' </summary>
        Public Property RenderMode As RenderMode
        Public Property CornerRadius As CornerRadius
        Public Property Border As Border
        Public Property BorderColor As BorderColor

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True : Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False : _pressed = False : Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _pressed = True : Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _pressed = False : Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            _active = StayActiveAfterClick
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim high = GradientHighColor, low = GradientLowColor
            If Enabled AndAlso (_pressed OrElse _active) Then
                high = ActiveGradientHighColor : low = ActiveGradientLowColor
            ElseIf Enabled AndAlso _hover Then
                high = HighlightGradientHighColor : low = HighlightGradientLowColor
            End If
            e.Graphics.Clear(If(Parent Is Nothing, BackColor, Parent.BackColor))
            GradientPainter.Paint(e.Graphics, ClientRectangle, high, low, LinearGradientMode.Vertical, If(Border, New Border(1)), BorderColor, CornerRadius, AntiAlias)
            GradientPainter.PaintContent(e.Graphics, Rectangle.Inflate(ClientRectangle, -Padding.Left, -Padding.Top), Text, Font, ForeColor, TextAlign, Image, ImageAlign, Enabled)
        End Sub
    End Class

    Public Class GradientCaption
        Inherits Label

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property GradientHighColor As Color = SystemColors.ActiveCaption
        Public Property GradientLowColor As Color = SystemColors.GradientActiveCaption
        Public Property GradientMode As LinearGradientMode = LinearGradientMode.Vertical
        Public Property Alpha As Integer = 255
        Public Property AntiAlias As Boolean
        ''' <summary>
        ''' Stored but never read, so the caption looks the same in every mode, unlike in Ascend.
        ''' </summary>
        Public Property RenderMode As RenderMode
        Public Property Border As Border
        Public Property BorderColor As BorderColor
        Public Property CornerRadius As CornerRadius

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim a = Math.Max(0, Math.Min(255, Alpha))
            e.Graphics.Clear(If(Parent Is Nothing, BackColor, Parent.BackColor))
            GradientPainter.Paint(e.Graphics, ClientRectangle, Color.FromArgb(a, GradientHighColor), Color.FromArgb(a, GradientLowColor), GradientMode, Border, BorderColor, CornerRadius, AntiAlias)
            GradientPainter.PaintContent(e.Graphics, ClientRectangle, Text, Font, ForeColor, TextAlign, Image, ImageAlign, Enabled)
        End Sub
    End Class

    Public Class GradientPanel
        Inherits Panel

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property GradientHighColor As Color = SystemColors.ControlLightLight
        Public Property GradientLowColor As Color = SystemColors.Control
        Public Property GradientMode As LinearGradientMode = LinearGradientMode.Vertical
        Public Property AntiAlias As Boolean
        ''' <summary>
        ''' Stored but never read, so the panel's background is the same plain gradient in every
        ''' mode, unlike in Ascend.
        ''' </summary>
        Public Property RenderMode As RenderMode
        Public Property Border As Border
        Public Property BorderColor As BorderColor
        Public Property CornerRadius As CornerRadius

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            e.Graphics.Clear(If(Parent Is Nothing, BackColor, Parent.BackColor))
            GradientPainter.Paint(e.Graphics, ClientRectangle, GradientHighColor, GradientLowColor, GradientMode, Border, BorderColor, CornerRadius, AntiAlias)
        End Sub
    End Class

End Namespace
