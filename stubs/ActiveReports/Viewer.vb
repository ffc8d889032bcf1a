' Stand-in for the ActiveReports viewer control (GrapeCity.ActiveReports.Viewer.Win.Viewer): shows a
' document's pages one below the other, with a Print button and zoom.
Imports System.Windows.Forms
Imports GrapeCity.ActiveReports.Document

Namespace GrapeCity.ActiveReports.Viewer.Win

    Public Class Viewer
        Inherits UserControl

        Private _document As SectionDocument
        Private ReadOnly _bar As New ToolStrip
        Private ReadOnly _pane As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = SystemColors.AppWorkspace}
        Private ReadOnly _canvas As New PagesCanvas(Me)
        Private ReadOnly _pageLabel As New ToolStripLabel
        Private _zoom As Single = 1.0!

        Public Sub New()
            ' Builds only Print, Zoom In, Zoom Out and a page-count label, whereas the toolbar of
            ' the ActiveReports viewer also has buttons for page navigation, searching and the
            ' table of contents.
            _bar.Items.Add(New ToolStripButton("Print", Nothing, Sub() Print()))
            _bar.Items.Add(New ToolStripSeparator)
            _bar.Items.Add(New ToolStripButton("Zoom In", Nothing, Sub() Zoom = _zoom * 1.25!))
            _bar.Items.Add(New ToolStripButton("Zoom Out", Nothing, Sub() Zoom = _zoom / 1.25!))
            _bar.Items.Add(New ToolStripSeparator)
            _bar.Items.Add(_pageLabel)
            _pane.Controls.Add(_canvas)
            Controls.Add(_pane)
            Controls.Add(_bar)
        End Sub

        ''' <summary>The document shown; pages added to it later show on the next paint.</summary>
        Public Property Document As SectionDocument
            Get
                If _document Is Nothing Then _document = New SectionDocument
                Return _document
            End Get
            Set(ByVal value As SectionDocument)
                _document = value
                RefreshPages()
            End Set
        End Property

        Public Property Zoom As Single
            Get
                Return _zoom
            End Get
            Set(ByVal value As Single)
                _zoom = Math.Max(0.1!, Math.Min(8.0!, value))
                RefreshPages()
            End Set
        End Property

        Public Sub Print()
            If _document IsNot Nothing Then _document.Print(True, True)
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            RefreshPages()
        End Sub

        Private Sub RefreshPages()
            _canvas.Layout()
            _pageLabel.Text = Document.Pages.Count & If(Document.Pages.Count = 1, " page", " pages")
        End Sub

        Private Class PagesCanvas
            Inherits Control

            Private ReadOnly _v As Viewer
            Private Const Gap As Integer = 12
            Private _count As Integer = -1

            Public Sub New(ByVal v As Viewer)
                _v = v
                DoubleBuffered = True
                BackColor = SystemColors.AppWorkspace
            End Sub

            Private ReadOnly Property Dpi As Single
                Get
                    Return 96.0! * _v._zoom
                End Get
            End Property

            Public Shadows Sub Layout()
                Dim pages = _v.Document.Pages
                _count = pages.Count
                Dim w = If(pages.Count = 0, 0, CInt(pages.Max(Function(p) p.Width) * Dpi))
                Dim h = pages.Sum(Function(p) CInt(p.Height * Dpi) + Gap)
                Size = New Size(w + 2 * Gap, h + Gap)
                Invalidate()
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                MyBase.OnPaint(e)
                Dim pages = _v.Document.Pages
                If pages.Count <> _count Then Layout()
                Dim y = Gap
                For Each p In pages
                    Dim r As New Rectangle(Gap, y, CInt(p.Width * Dpi), CInt(p.Height * Dpi))
                    If r.IntersectsWith(e.ClipRectangle) Then
                        e.Graphics.FillRectangle(Brushes.White, r)
                        Dim state = e.Graphics.Save()
                        e.Graphics.TranslateTransform(r.X, r.Y)
                        e.Graphics.SetClip(New Rectangle(0, 0, r.Width, r.Height))
                        p.Draw(e.Graphics, Dpi)
                        e.Graphics.Restore(state)
                        e.Graphics.DrawRectangle(Pens.Black, r)
                    End If
                    y += r.Height + Gap
                Next
            End Sub
        End Class
    End Class

End Namespace
