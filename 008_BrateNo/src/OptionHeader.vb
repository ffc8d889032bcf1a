Imports System.Windows.Forms
Imports System.Drawing

Namespace BrateNo
''' <summary>
''' The heading over a group of settings on the options screens: the Caption in the control's font
''' with a rule drawn from its end to the right edge.
''' </summary>
Public Class OptionHeader
    Inherits Control

    Private _caption As String = ""

    Public Property Caption As String
        Get
            Return _caption
        End Get
        Set(value As String)
            _caption = If(value, "")
            Me.Invalidate()
        End Set
    End Property

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim s As SizeF = e.Graphics.MeasureString(_caption, Me.Font)
        Dim yPosition As Integer = CInt((Me.Height - s.Height) / 2)
        Dim lineY As Integer = CInt(Me.Height / 2)

        Using b As New SolidBrush(Me.ForeColor)
            e.Graphics.DrawString(_caption, Me.Font, b, 0.0!, CSng(yPosition))
        End Using
        Using p As New Pen(SystemColors.ControlDark)
            e.Graphics.DrawLine(p, CInt(s.Width) + 4, lineY, Me.Width - 1, lineY)
        End Using
    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        Me.Invalidate()
    End Sub
End Class
End Namespace
