' Draws a ruler: a baseline and a left edge line, then a labelled major tick every DPI pixels,
' with shorter half and quarter ticks between them. DPI is kept within a fixed range and falls
' back to 72. The control repaints whenever DPI or its size changes. The pad fields set the
' margins between the ruler lines and the control's edges.
Namespace BrateNo
Public Class ctlDPIRuler
    Inherits System.Windows.Forms.UserControl

    Private mDPI As Long
    Private lLeftPad As Long = 5
    Private lRightPad As Long = 5
    Private lTopPad As Long = 15
    Private lBottomPad As Long = 5

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ctlDPIRuler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' mDPI starts at 0, so this sets 72 unless DPI was assigned earlier. The setter already
        ' keeps values between 11 and 499, which this range lets through unchanged.
        If mDPI < 5 Or mDPI > 500 Then mDPI = 72

    End Sub
    Public Property DPI() As Long
        Get
            Return mDPI
        End Get
        Set(ByVal Value As Long)
            If Value > 10 And Value < 500 Then
                mDPI = Value
            Else
                mDPI = 72
            End If
            Me.Invalidate()
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim lIndex, lDistance As Long
        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Color.Black)
        Dim pointAP, pointAL As New Drawing.Point
        Dim ABrush As New Drawing.SolidBrush(Drawing.Color.Black)
        Dim AFormat As New Drawing.StringFormat
        Dim myFont As New Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8, System.Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)

        myFont.Dispose()
        myFont = New System.Drawing.Font("Arial", 10)

        pointAP.X = lLeftPad
        pointAP.Y = Me.Height - lBottomPad
        pointAL.X = Me.Width - lRightPad
        pointAL.Y = Me.Height - lBottomPad
        e.Graphics.DrawLine(myPen, pointAP, pointAL)

        pointAP.X = lLeftPad
        pointAP.Y = lTopPad
        pointAL.X = lLeftPad
        pointAL.Y = Me.Height - lBottomPad
        e.Graphics.DrawLine(myPen, pointAP, pointAL)

        e.Graphics.DrawString("0", myFont, ABrush, 0, 0, AFormat)

        lDistance = Me.Width - (lLeftPad + lRightPad)

        ' Only whole intervals get a major tick. Width 300 leaves 290 pixels, and with DPI 72 that
        ' gives 4 ticks at x 77, 149, 221 and 293. The space past the last tick stays bare.
        For lIndex = 1 To Int(lDistance / mDPI)
            pointAP.X = lLeftPad + mDPI * lIndex
            pointAP.Y = lTopPad
            pointAL.X = pointAP.X
            pointAL.Y = Me.Height - lBottomPad
            e.Graphics.DrawLine(myPen, pointAP, pointAL)
            e.Graphics.DrawString(lIndex.ToString, myFont, ABrush, pointAP.X - 5, 0, AFormat)

            ' Subdivisions are drawn for the interval that ends at this tick. For DPI 72 and index
            ' 1 they fall at 41 (half) and at 23 and 59 (quarters). Each starts lower than the
            ' major tick, so it is drawn shorter.
            pointAP.X = lLeftPad + mDPI * (lIndex - 0.5)
            pointAP.Y = lTopPad + 5
            pointAL.X = pointAP.X
            pointAL.Y = Me.Height - lBottomPad
            e.Graphics.DrawLine(myPen, pointAP, pointAL)

            pointAP.X = lLeftPad + mDPI * (lIndex - 0.75)
            pointAP.Y = lTopPad + 10
            pointAL.X = pointAP.X
            pointAL.Y = Me.Height - lBottomPad
            e.Graphics.DrawLine(myPen, pointAP, pointAL)

            pointAP.X = lLeftPad + mDPI * (lIndex - 0.25)
            pointAP.Y = lTopPad + 10
            pointAL.X = pointAP.X
            pointAL.Y = Me.Height - lBottomPad
            e.Graphics.DrawLine(myPen, pointAP, pointAL)
        Next lIndex
        myFont.Dispose()
        ABrush.Dispose()
        myPen.Dispose()
        AFormat.Dispose()
    End Sub

    Private Sub ctlDPIRuler_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub
End Class
End Namespace
